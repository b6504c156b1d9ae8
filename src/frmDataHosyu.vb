''' <summary>
''' Provides a three-tab maintenance screen for measurement data: it lists and deletes CSV
''' measurement records, backs up the SQL Server database together with its CSV folders, and
''' restores from a chosen backup or from an initial database. The list tab fills GridIchiran in one
''' of two ways: from database records for a chosen customer or date (DispKokyakuIchiran), or from
''' date folders under UNKNOWN (DispMitourokuIchiran). The delete routines then read the hidden
''' folder, file and customer-code columns of the ticked rows. Backup writes &lt;name&gt;.bak and
''' copies the CSV and UNKNOWN folders to &lt;name&gt;_CSV\ and &lt;name&gt;_UNKNOWN, and restore
''' derives those same folder names from the chosen .bak path. Before restoring, the restore code
''' moves the live folders under BACKUP, using BackupDefault as a prefix, so that a failed database
''' restore can move them back. All status text passes through MsgOut, which writes to one label per
''' tab.
''' </summary>
Public Class frmDataHosyu
    ''' <summary>
    ''' Holds "TrPC" followed by the load day's date as yyyyMMdd, set once in Load. It seeds the
    ''' backup file name and prefixes the folders and .bak file that the restore parks under BACKUP,
    ''' so repeated restores while the form stays open reuse the same names.
    ''' </summary>
    Dim BackupDefault As String


    Private Sub frmDataHosyu_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

        ' The grid columns must already exist here, because SetGridStyle indexes Columns(0)
        ' through Columns(8) before any row is added.
        SetGridStyle(GridIchiran)

        ' The result is twelve characters (four letters plus eight digits), which fits inside the
        ' 20-character MaxLength set next.
        BackupDefault = "TrPC" & Today.ToString("yyyyMMdd")
        txtBackupFile.MaxLength = 20

        ' The form starts in customer mode with no customer chosen. Setting rdoKokyaku.Checked
        ' raises its CheckedChanged handler when the state actually changes, and that handler
        ' enables the search buttons and shows the guidance text.
        lblKokyakuCode.Visible = False
        lblKokyakuCode.Text = ""
        lblKokyakuName.Text = ""
        rdoKokyaku.Checked = True
        rdoUnknown.Checked = False

        ' Backup mode starts as database plus CSV and UNKNOWN folder copies.
        chkDBOnly.Checked = False

    End Sub

    ''' <summary>
    ''' Resets each tab's inputs whenever that tab is selected, so values entered earlier on a tab
    ''' do not survive switching away and back.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim tabCtrl As TabControl = CType(sender, TabControl)

        Dim nSelectedIndex As Integer = tabCtrl.SelectedIndex
        Select Case nSelectedIndex
            Case 0
                ' If customer mode is already checked, no CheckedChanged fires and the current
                ' customer and date labels stay as they are.
                rdoKokyaku.Checked = True

            Case 1
                ' Clearing the folder means the user must pick one again before
                ' btnBackupStart_Click will run. The file name goes back to BackupDefault.
                lblBackupDir.Text = ""
                txtBackupFile.Text = BackupDefault
                Call MsgOut(lblBackupMsg, "INFO", "「バックアップ所在」 を設定して下さい。")

                chkDBOnly.Checked = False

            Case 2
                ' A fresh clsSqlmdl is created only to call Disconnect when the restore tab opens;
                ' the instance is dropped right after.
                Dim sql As New clsSqlmdl
                sql.Disconnect()
                sql = Nothing

                ' Restore tab defaults: no file chosen, restore-from-file mode, and CSV data
                ' copied from the backup's sibling folders rather than rebuilt from the database.
                lblRestoreFile.Text = ""
                rdoRestore.Checked = True
                rdoInitDB.Checked = False
                chkCopyCSV.Checked = False

        End Select

    End Sub

    ''' <summary>
    ''' Fixes the grid to a non-sortable, single-row-selection layout and sets which of the nine
    ''' columns (0 to 8) are visible and editable.
    ''' </summary>
    Private Sub SetGridStyle(ByVal GridIchiran As DataGridView)
        With Me.GridIchiran
            '列ソート禁止
            Dim column As DataGridViewColumn
            ' Row order has to stay as the display routines add it: the No column counts up from
            ' 1, and the UNKNOWN list puts the newest date folder first.
            For Each column In .Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            .ColumnHeadersDefaultCellStyle.Alignment = _
                DataGridViewContentAlignment.MiddleCenter

            ' There is no blank new row and only full-row single selection, so the checkbox column
            ' is the only way to mark rows for deletion.
            .AllowUserToAddRows = False
            .RowHeadersVisible = False
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False

            ' Column map: 0 No, 1 selection checkbox (the only editable column), 2 folder name, 3
            ' file name, 4 date, 5 time, 6 kind, 7 serial, 8 customer code. Columns 2, 3 and 8 are
            ' hidden but carry the keys that DeleteWariate and DeleteMitouroku read back.
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = False
            .Columns(2).ReadOnly = True
            .Columns(2).Visible = False
            .Columns(3).ReadOnly = True
            .Columns(3).Visible = False
            .Columns(4).ReadOnly = True
            .Columns(5).ReadOnly = True
            .Columns(6).ReadOnly = True
            .Columns(7).ReadOnly = True
            .Columns(8).ReadOnly = True
            .Columns(8).Visible = False

        End With

    End Sub

    ''' <summary>
    ''' Customer mode enables the customer and date pickers. UNKNOWN mode clears any chosen customer
    ''' and disables both pickers, because DispMitourokuIchiran lists every file under UNKNOWN
    ''' without a filter.
    ''' </summary>
    Private Sub rdoKokyaku_CheckedChanged(sender As Object, e As EventArgs) Handles rdoKokyaku.CheckedChanged
        If rdoKokyaku.Checked = True Then
            btnKokyakuShow.Enabled = True
            btnSokuteiShow.Enabled = True
            Call MsgOut(lblMsg, "INFO", "「顧客名」　または　「測定日」　を設定して下さい。")
        Else
            lblKokyakuCode.Visible = False
            lblKokyakuCode.Text = ""
            lblKokyakuName.Text = ""
            btnKokyakuShow.Enabled = False
            btnSokuteiShow.Enabled = False
            Call MsgOut(lblMsg, "INFO", "「一覧表示」 をクリックして下さい。")
        End If
    End Sub

    ''' <summary>
    ''' Opens the customer search and stores the chosen name and code in labels. Both pickers clear
    ''' the other's labels, so the list is filtered by a customer or by a date, not by both.
    ''' </summary>
    Private Sub btnKokyakuShow_Click(sender As Object, e As EventArgs) Handles btnKokyakuShow.Click
        Dim sql As New clsSqlmdl 'SQLのインスタンス化
        Dim dlg As dlgKokyaku                           '顧客検索
        Dim kokyaku As New clsDefine.KOKYAKU            '顧客情報

        ' The dialog receives a position 125 pixels below and 25 pixels right of this form's
        ' top-left corner through pbTop and pbLeft.
        dlg = New dlgKokyaku
        Call MsgOut(lblMsg, "INFO", "")
        'メソッドの実行
        dlg.pbTop = Me.Top + 125
        dlg.pbLeft = Me.Left + 25
        dlg.ShowDialog()
        ' The date filter is cleared even when the dialog is cancelled.
        lblSokuteibi.Text = ""
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            '顧客検索OK
            If dlg.sKokyakuName.Trim <> "" Then
                ' A blank returned name leaves the earlier customer labels untouched.
                lblKokyakuName.Text = dlg.sKokyakuName
                lblKokyakuCode.Text = dlg.sKokyakuCode

                '参照した顧客情報取得
                kokyaku.sKokyakuNo = lblKokyakuCode.Text

                ' kokyaku carries the chosen code into GetKokyakuInf, and a False result shows the
                ' error text.
                If Not sql.GetKokyakuInf(kokyaku) Then
                    Call MsgOut(lblMsg, "ERR", "「顧客情報」の取得に失敗しました。")
                End If

            End If
        End If
        Call MsgOut(lblMsg, "INFO", "「一覧表示」 をクリックして下さい。")

        ' Dispose is called explicitly because a form shown with ShowDialog is not disposed when
        ' it closes.
        dlg.Dispose()
        dlg = Nothing

    End Sub

    ''' <summary>
    ''' Lets the user pick a measurement date. Opening the calendar clears the customer labels, so
    ''' the list is then filtered by date alone.
    ''' </summary>
    Private Sub btnSokuteiShow_Click(sender As Object, e As EventArgs) Handles btnSokuteiShow.Click
        Dim dlg As New dlgCalendar      '測定実施日カレンダー
        Dim ymd As String
        Dim tmp As Date
        'メソッドの実行
        dlg.pbTop = Me.Top + 125
        dlg.pbLeft = Me.Left + 25
        dlg.ShowDialog()
        lblKokyakuCode.Text = ""
        lblKokyakuName.Text = ""

        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then

            If dlg.sSelectDate.Trim <> "" Then
                ' sSelectDate is read as yyyyMMdd: characters 0-3, 4-5 and 6-7 are joined with
                ' slashes into yyyy/MM/dd, which TryParse then checks.
                ymd = dlg.sSelectDate.Substring(0, 4) & "/" & dlg.sSelectDate.Substring(4, 2) & "/" & dlg.sSelectDate.Substring(6, 2)
                ' When the text does not parse, or the dialog is cancelled, lblSokuteibi keeps
                ' whatever date it held before.
                If Date.TryParse(ymd, tmp) Then
                    lblSokuteibi.Text = ymd
                End If
            End If
        End If

        dlg.Dispose()
        dlg = Nothing

        Call MsgOut(lblMsg, "INFO", "「一覧表示」 をクリックして下さい。")
    End Sub

    ''' <summary>
    ''' Chooses the list source from the mode radio button and shows the wait cursor while the list
    ''' is built.
    ''' </summary>
    Private Sub btnDisp_Click(sender As Object, e As EventArgs) Handles btnDisp.Click
        Call MsgOut(lblMsg, "INFO", "")

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        If rdoKokyaku.Checked Then
            Call DispKokyakuIchiran()
        Else
            Call DispMitourokuIchiran()
        End If

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Lists database-registered measurement files for the chosen customer or the chosen date; the
    ''' customer wins when both labels hold text. The three arrays start as one-element {""} arrays
    ''' so the clsSqlmdl getters receive arrays that are already allocated.
    ''' </summary>
    Private Sub DispKokyakuIchiran()
        Dim sql As New clsSqlmdl
        Dim define As New clsDefine
        Dim sokuteibi As Date
        Dim no As Integer
        Dim id As Integer
        Dim idx As Integer
        Dim dgvRow As DataGridViewRow
        Dim KokyakuCode As String()
        Dim DirName As String()
        Dim FileName As String()
        Dim SokuteiKind As String
        Dim searchDate As String
        Dim searchKokyakuCode As String
        Dim ex As Exception

        ' KokyakuCode, DirName and FileName are parallel arrays: index i in each describes the
        ' same grid row.
        KokyakuCode = {""}
        DirName = {""}
        FileName = {""}

        GridIchiran.Rows.Clear()

        searchKokyakuCode = lblKokyakuCode.Text.Trim
        searchDate = lblSokuteibi.Text.Trim

        ' With both filters empty, nothing is queried and the grid stays cleared.
        If searchKokyakuCode = "" And searchDate = "" Then
            Call MsgOut(lblMsg, "ERR", "「顧客名」　または　「測定日」　を設定して下さい。")
            GoTo End_Proc
        End If

        If searchDate <> "" Then
            Try
                ' Passes the yyyy/MM/dd label text through a Date to get the yyyyMMdd form that
                ' the date query takes; for example, yyyy/MM/dd becomes yyyyMMdd.
                sokuteibi = CDate(searchDate)
                searchDate = sokuteibi.ToString("yyyyMMdd")

            Catch ex
                Call MsgOut(lblMsg, "ERR", "「測定日」　の設定を確認してください。")
                GoTo End_Proc
            End Try
        End If


        If searchKokyakuCode <> "" Then
            '顧客割り当て済みのCSVを検索
            If sql.GetKeisokuKanri(searchKokyakuCode, DirName, FileName) Then
                If DirName(0).Length = 0 Then       '配列要素確保の為、要素が取得出来なければデータ無と判定
                    Call MsgOut(lblMsg, "ERR", "指定された顧客のデータは存在しません。")
                    GoTo End_Proc
                End If

                ' GetKeisokuKanri returns no customer codes, so KokyakuCode is grown to DirName's
                ' length and filled with the searched code. This keeps the arrays parallel for
                ' column 8.
                For idx = 0 To DirName.Length - 1
                    ReDim Preserve KokyakuCode(idx)
                    KokyakuCode(idx) = searchKokyakuCode
                Next

            Else
                Call MsgOut(lblMsg, "ERR", "計測管理の取得に失敗しました。 >" & searchKokyakuCode)
                GoTo End_Proc
            End If

        Else
            '日付対象
            If sql.GetKeisokuKanriDate(searchDate, KokyakuCode, DirName, FileName) Then
                ' The date query also returns each record's customer code. An empty result ends
                ' here with the grid empty and no message.
                If DirName(0).Length = 0 Then       '配列要素確保の為、要素が取得出来なければデータ無と判定
                    GoTo End_Proc
                End If
            Else
                Call MsgOut(lblMsg, "ERR", "計測管理の取得に失敗しました。 >" & searchKokyakuCode)
                GoTo End_Proc
            End If

        End If

        '一覧情報セット
        no = 0

        ' One grid row per record. The substrings below assume DirName entries in yyyyMMdd form,
        ' with the time in FileName characters 0-3 and the serial in characters 6-7.
        For idx = 0 To DirName.Length - 1

            dgvRow = New DataGridViewRow
            dgvRow.CreateCells(Me.GridIchiran)
            With dgvRow
                no += 1
                .Cells(0).Style.Alignment = _
                     DataGridViewContentAlignment.MiddleRight
                .Cells(0).Value = no                                    'No
                .Cells(1).Style.Alignment = _
                     DataGridViewContentAlignment.MiddleCenter
                .Cells(1).Value = False                                 '選択
                .Cells(2).Style.Alignment = _
                     DataGridViewContentAlignment.MiddleLeft
                .Cells(2).Value = DirName(idx)                          'フォルダ名
                .Cells(3).Style.Alignment = _
                     DataGridViewContentAlignment.MiddleLeft
                .Cells(3).Value = FileName(idx)                         'ファイル名
                .Cells(4).Style.Alignment = _
                     DataGridViewContentAlignment.MiddleCenter
                ' The folder name in yyyyMMdd form is shown as yyyy/MM/dd.
                .Cells(4).Value = DirName(idx).Substring(0, 4) & "/" & DirName(idx).Substring(4, 2) & "/" & DirName(idx).Substring(6, 2)    '測定日
                .Cells(5).Style.Alignment = _
                     DataGridViewContentAlignment.MiddleCenter
                ' File-name characters 0-1 and 2-3 form the time; for example, a name starting
                ' with 0930 shows 09:30.
                .Cells(5).Value = FileName(idx).Substring(0, 2) & ":" & FileName(idx).Substring(2, 2)                                        '時間
                ' The kind code is the two characters that start eight from the end; in a
                ' 20-character name that is characters 12 and 13.
                SokuteiKind = FileName(idx).Substring(FileName(idx).Length - 8, 2)
                .Cells(6).Style.Alignment = _
                     DataGridViewContentAlignment.MiddleLeft
                ' The code is looked up in define.P_CsvKind, and the display name is taken from
                ' the same index in P_CsvKindName. An unknown code leaves the kind blank.
                id = Array.IndexOf(define.P_CsvKind, SokuteiKind)
                If id >= 0 Then
                    .Cells(6).Value = define.P_CsvKindName(id)          '種別
                Else
                    .Cells(6).Value = ""                                '種別
                End If
                .Cells(7).Style.Alignment = _
                    DataGridViewContentAlignment.MiddleCenter
                .Cells(7).Value = FileName(idx).Substring(6, 2)         '通番
                .Cells(8).Style.Alignment = _
                     DataGridViewContentAlignment.MiddleLeft
                .Cells(8).Value = KokyakuCode(idx)                      '顧客コード
            End With

            GridIchiran.Rows.Add(dgvRow)
        Next

        ' Scrolling to the top and the delete prompt happen only when at least one row was added.
        If no > 0 Then
            GridIchiran.FirstDisplayedScrollingRowIndex = 0

            Call MsgOut(lblMsg, "INFO", "「測定データ一覧」・「選択」 をチェックし、「削除」 をクリックして下さい。")

        End If

        GridIchiran.Visible = True

' Shared exit for every early return above.
End_Proc:
        sql = Nothing
        define = Nothing

    End Sub

    ''' <summary>
    ''' Lists the files held in date folders under UNKNOWN, one level above the startup folder, with
    ''' the newest folder first. These rows have no customer, so column 8 stays empty.
    ''' </summary>
    Private Sub DispMitourokuIchiran()
        Dim fio As New clsFileIO
        Dim define As New clsDefine
        Dim i As Integer
        Dim j As Integer
        Dim no As Integer
        Dim dgvRow As DataGridViewRow
        Dim nCnt As Integer
        Dim KenId As Integer
        Dim search_kanri As String
        Dim data_path As String
        Dim DirName As String()
        Dim Sokutei As String()
        Dim Ken As String()
        Dim SokuteiKind As String

        DirName = {""}
        Ken = {""}
        Sokutei = {""}

        ' The trailing backslash matters: the length of this path is used to cut the base path off
        ' each folder and file path below.
        data_path = Application.StartupPath & "\..\UNKNOWN\"

        GridIchiran.Rows.Clear()

        ' When pfGetDirs reports failure, nothing below runs and the grid stays cleared with no
        ' message.
        If fio.pfGetDirs(data_path, P_CSV_DIRPTN, DirName) Then
            '名称取得

            '基準パス以降の名称を取得
            For i = 0 To DirName.Length - 1
                ' pfGetDirs yields full paths. The eight characters after the base path are kept
                ' as the date folder name, so base plus yyyyMMdd becomes yyyyMMdd.
                DirName(i) = DirName(i).Substring(data_path.Length, 8)
            Next

            '最新日付を先頭に
            Array.Sort(DirName)
            ' Sorting ascending and then reversing gives descending order. Because the names are
            ' yyyyMMdd, text order equals date order, so the newest folder comes first.
            Array.Reverse(DirName)

            no = 0
            For idx = 0 To DirName.Length - 1

                search_kanri = data_path & DirName(idx) & "\"
                ' Sokutei receives the full paths of the matching files in one date folder.
                If fio.pfGetFiles(search_kanri, P_CSV_SERCHPTN, Sokutei) Then
                    '日付フォルダからファイルを取得
                    nCnt = 0
                    For i = 0 To Sokutei.Length - 1
                        ' Only file names exactly P_CSV_LENGTH characters long are kept, found by
                        ' comparing the full path length with the folder path length plus that
                        ' count. Ken is reused across folders, and only its first nCnt entries
                        ' belong to the current folder.
                        If Sokutei(i).Length = search_kanri.Length + P_CSV_LENGTH Then
                            ReDim Preserve Ken(nCnt)
                            Ken(nCnt) = Sokutei(i)      'ファイル名称格納
                            nCnt += 1
                        End If
                    Next
                    For j = 0 To nCnt - 1
                        ' Removes the folder path so Ken holds bare file names, which is the form
                        ' the delete routines join back onto a base path.
                        Ken(j) = Ken(j).Substring(search_kanri.Length, P_CSV_LENGTH)
                    Next
                    For j = 0 To nCnt - 1
                        dgvRow = New DataGridViewRow
                        dgvRow.CreateCells(Me.GridIchiran)
                        With dgvRow
                            no += 1
                            .Cells(0).Style.Alignment = _
                                 DataGridViewContentAlignment.MiddleRight
                            ' no is not reset per folder, so numbering runs through the whole
                            ' list.
                            .Cells(0).Value = no                                    'No
                            .Cells(1).Style.Alignment = _
                                 DataGridViewContentAlignment.MiddleCenter
                            .Cells(1).Value = False                                 '選択
                            .Cells(2).Style.Alignment = _
                                 DataGridViewContentAlignment.MiddleLeft
                            .Cells(2).Value = DirName(idx)                          'フォルダ名
                            .Cells(3).Style.Alignment = _
                                 DataGridViewContentAlignment.MiddleLeft
                            .Cells(3).Value = Ken(j)                                'ファイル名
                            .Cells(4).Style.Alignment = _
                                 DataGridViewContentAlignment.MiddleCenter
                            .Cells(4).Value = DirName(idx).Substring(0, 4) & "/" & DirName(idx).Substring(4, 2) & "/" & DirName(idx).Substring(6, 2) '測定日
                            .Cells(5).Style.Alignment = _
                                 DataGridViewContentAlignment.MiddleCenter
                            .Cells(5).Value = Ken(j).Substring(0, 2) & ":" & Ken(j).Substring(2, 2)                                                 '時間
                            SokuteiKind = Ken(j).Substring(Ken(j).Length - 8, 2)
                            .Cells(6).Style.Alignment = _
                                 DataGridViewContentAlignment.MiddleLeft
                            KenId = Array.IndexOf(define.P_CsvKind, SokuteiKind)
                            If KenId >= 0 Then
                                .Cells(6).Value = define.P_CsvKindName(KenId)       '種別
                            Else
                                .Cells(6).Value = ""                                '種別
                            End If
                            .Cells(7).Style.Alignment = _
                                 DataGridViewContentAlignment.MiddleCenter
                            .Cells(7).Value = Ken(j).Substring(6, 2)                '通番
                            .Cells(8).Style.Alignment = _
                                 DataGridViewContentAlignment.MiddleLeft
                            .Cells(8).Value = ""                                    '顧客コード
                        End With
                        GridIchiran.Rows.Add(dgvRow)

                    Next
                End If
            Next

            If no > 0 Then
                GridIchiran.FirstDisplayedScrollingRowIndex = 0

                Call MsgOut(lblMsg, "INFO", "「測定データ一覧」・「選択」 をチェックし、「削除」 をクリックして下さい。")

            End If

            GridIchiran.Visible = True
        End If

        fio = Nothing
        define = Nothing

    End Sub

    ''' <summary>
    ''' Ticks column 1 on every row. The delete functions act only on rows whose column 1 value is
    ''' True.
    ''' </summary>
    Private Sub btnAllSelect_Click(sender As Object, e As EventArgs) Handles btnAllSelect.Click
        Dim RowNo As Integer
        For RowNo = 0 To GridIchiran.RowCount - 1
            GridIchiran.Item(1, RowNo).Value = True
        Next
    End Sub

    ''' <summary>
    ''' Clears the tick in column 1 on every row.
    ''' </summary>
    Private Sub btnAllKaijyo_Click(sender As Object, e As EventArgs) Handles btnAllKaijyo.Click
        Dim RowNo As Integer
        For RowNo = 0 To GridIchiran.RowCount - 1
            GridIchiran.Item(1, RowNo).Value = False
        Next
    End Sub


#Region "削除"

    ''' <summary>
    ''' Asks for confirmation in the current mode and deletes the ticked rows. Only when the delete
    ''' function returns True is the list rebuilt through btnDisp_Click; otherwise the grid keeps
    ''' its rows and ticks.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Call MsgOut(lblMsg, "INFO", "")

        If rdoKokyaku.Checked Then
            If MessageBox.Show("顧客割当済データを削除します。" & vbCr & _
                               "" & vbCr & _
                               "よろしいですか？", "顧客割当済データ　削除確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                If DeleteWariate() Then
                    Call btnDisp_Click(sender, e)
                End If
            End If
        Else
            '未登録データ
            If MessageBox.Show("未登録データを削除します。" & vbCr & _
                               "" & vbCr & _
                               "よろしいですか？", "未登録データ　削除確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                If DeleteMitouroku() Then
                    Call btnDisp_Click(sender, e)
                End If
            End If
        End If


        ' Restores the normal cursor, including on the path where the user answered No.
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    ''' <summary>
    ''' Deletes each ticked customer-assigned row, working top to bottom. The first failure stops
    ''' the loop, so rows before it stay deleted and rows after it are left alone. Returns True only
    ''' when at least one row was ticked and every ticked row was deleted.
    ''' </summary>
    Private Function DeleteWariate() As Boolean

        Dim sql As New clsSqlmdl
        Dim i As Integer
        Dim KokyakuCode As String
        Dim SaveCSVPath As String
        Dim ErrMsg As String = ""
        Dim sDirName As String
        Dim sFileName As String
        Dim sCnt As Integer

        Call MsgOut(lblMsg, "INFO", "")

        DeleteWariate = False

        '選択状態での対象抽出
        SaveCSVPath = Application.StartupPath & "\..\CSV\"         '電子測定
        sCnt = 0
        For i = 0 To GridIchiran.RowCount - 1
            ' For each ticked row, the database record goes first through DeleteKeisokuKanri, then
            ' the file under CSV through DeleteCsvFileData. If the file step fails, the record is
            ' already gone.
            If GridIchiran.Item(1, i).Value = True Then
                sCnt += 1
                KokyakuCode = CStr(GridIchiran.Item(8, i).Value)    '顧客コード
                sDirName = CStr(GridIchiran.Item(2, i).Value)       '日付データ
                sFileName = CStr(GridIchiran.Item(3, i).Value)      'No + タイムデータ

                '計測管理
                If Not sql.DeleteKeisokuKanri(KokyakuCode, sDirName, sFileName) Then
                    ErrMsg = "計測管理の削除に失敗しました。 >" & KokyakuCode & "," & sDirName & "," & sFileName
                    Call MsgOut(lblMsg, "ERR", ErrMsg)
                    GoTo Err_End
                End If

                '電子測定データ
                If Not DeleteCsvFileData(SaveCSVPath, sDirName, sFileName, ErrMsg) Then
                    Call MsgOut(lblMsg, "ERR", "保存用ＣＳＶデータ　削除エラー : " & SaveCSVPath & "\" & sDirName & "\" & sFileName)
                    GoTo Err_End
                End If

            End If
        Next

        ' When no row is ticked, nothing was deleted and the function returns False.
        If sCnt = 0 Then
            Call MsgOut(lblMsg, "ERR", "何も選択されていません。")
            GoTo Err_End
        End If

        '削除完了メッセージ
        DeleteWariate = True
        Call MsgOut(lblMsg, "INFO", "顧客割当済のデータが完了しました。")

Err_End:


        sql = Nothing

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Function

    ''' <summary>
    ''' Deletes each ticked UNKNOWN row by removing the file from UNKNOWN and then the same folder
    ''' and file name from CSV. Both removals must return True for every row, or the loop stops at
    ''' that row and the function returns False.
    ''' </summary>
    Private Function DeleteMitouroku() As Boolean

        Dim i As Integer
        Dim SaveCSVPath As String
        Dim UnknownCSVPath As String
        Dim ErrMsg As String = ""
        Dim sDirName As String
        Dim sFileName As String
        Dim sCnt As Integer

        Call MsgOut(lblMsg, "INFO", "")

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        '選択状態での対象抽出
        SaveCSVPath = Application.StartupPath & "\..\CSV\"         '電子測定
        UnknownCSVPath = Application.StartupPath & "\..\UNKNOWN"   '未登録データ
        DeleteMitouroku = False

        sCnt = 0
        ' This first pass only counts ticked rows, so that nothing is deleted when none is ticked.
        For j = 0 To GridIchiran.RowCount - 1
            If GridIchiran.Item(1, j).Value = True Then
                sCnt += 1
                sDirName = CStr(GridIchiran.Item(2, j).Value)       '日付データ
                sFileName = CStr(GridIchiran.Item(3, j).Value)      'No + タイムデータ
            End If
        Next
        If sCnt = 0 Then
            Call MsgOut(lblMsg, "ERR", "何も選択されていません。")
        Else

            ' Second pass: performs the deletions in grid order.
            With GridIchiran
                For i = 0 To GridIchiran.RowCount - 1
                    If .Item(1, i).Value = True Then
                        sDirName = CStr(GridIchiran.Item(2, i).Value)       '日付データ
                        sFileName = CStr(GridIchiran.Item(3, i).Value)      'No + タイムデータ
                        UnknownCSVPath = Application.StartupPath & "\..\UNKNOWN"   '未登録データ
                        '未登録データ
                        If Not DeleteCsvFileData(UnknownCSVPath, sDirName, sFileName, ErrMsg) Then
                            Call MsgOut(lblMsg, "ERR", "未登録ＣＳＶデータ　削除エラー : " & UnknownCSVPath & "\" & sDirName & "\" & sFileName)
                            GoTo Err_End
                        End If
                        If Not DeleteCsvFileData(SaveCSVPath, sDirName, sFileName, ErrMsg) Then
                            Call MsgOut(lblMsg, "ERR", "保存用ＣＳＶデータ　削除エラー : " & SaveCSVPath & "\" & sDirName & "\" & sFileName)
                            GoTo Err_End
                        End If
                    End If

                Next
            End With

            DeleteMitouroku = True

            '削除完了メッセージ
            Call MsgOut(lblMsg, "INFO", "未登録データの削除が完了しました。")
        End If


Err_End:

        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Function

    ''' <summary>
    ''' Deletes sUnknownPath\sDir\sName and then removes the sDir folder if no file matching
    ''' P_CSV_SERCHPTN is left in it. Returns True only when the file existed, was deleted and the
    ''' folder check succeeded. A file that does not exist gives False with sErrMsg left unchanged.
    ''' </summary>
    Private Function DeleteCsvFileData(ByVal sUnknownPath As String, ByVal sDir As String, ByVal sName As String, ByRef sErrMsg As String) As Boolean

        Dim fio As New clsFileIO
        Dim checkfile As String
        Dim filenames As String()
        Dim pathname As String

        ' filenames starts as a zero-length array, so it is allocated before pfGetFiles fills it.
        ReDim filenames(-1)

        DeleteCsvFileData = False

        checkfile = sUnknownPath & "\" & sDir & "\" & sName

        '対象CSV存在
        If fio.pfCheckFile(checkfile) Then
            '対象CSV削除
            If fio.pfDeleteFile(checkfile) Then
                '対象日付フォルダに他のファイルが残っているかチェック
                pathname = sUnknownPath & "\" & sDir
                If fio.pfGetFiles(pathname, P_CSV_SERCHPTN, filenames) Then
                    ' Empty here means no file matches P_CSV_SERCHPTN. The date folder is then
                    ' removed, so it disappears once its last data file is deleted.
                    If filenames.Length < 1 Then
                        '残っていない => フォルダを削除する
                        If Not fio.pfDeleteDir(pathname) Then
                            sErrMsg = "フォルダ削除に失敗しました。 >" & pathname
                            GoTo Err_End
                        End If
                    End If
                Else
                    sErrMsg = "フォルダ内ファイルの取得に失敗しました。 >" & pathname
                    GoTo Err_End
                End If

                DeleteCsvFileData = True
            Else
                sErrMsg = "ファイルの削除に失敗しました。 >" & checkfile
                GoTo Err_End
            End If
        End If

Err_End:


    End Function

#End Region


#Region "バックアップ"

    ''' <summary>
    ''' Opens a folder browser that starts at the current backup folder, if one is set. Only a
    ''' confirmed choice replaces lblBackupDir.
    ''' </summary>
    Private Sub btnBackupShow_Click(sender As Object, e As EventArgs) Handles btnBackupShow.Click
        Dim dlg As New clsDialog
        Dim nowDir As String = ""
        Dim retDir As String = ""

        If lblBackupDir.Text.Trim <> "" Then
            nowDir = lblBackupDir.Text
        End If

        If dlg.dlgFolderBrowser("フォルダー参照", nowDir, retDir, True) Then
            lblBackupDir.Text = retDir
        End If

        dlg = Nothing
    End Sub

    ''' <summary>
    ''' Backs up in a fixed order: the database to &lt;folder&gt;\&lt;name&gt;.bak first, then,
    ''' unless DB-only is ticked, copies of the CSV and UNKNOWN folders beside it as
    ''' &lt;name&gt;_CSV\ and &lt;name&gt;_UNKNOWN. btnRestoreStart_Click finds those folders by
    ''' swapping '.bak' for these suffixes, so the two must stay in step. The button is disabled
    ''' during the run and re-enabled at the common exit.
    ''' </summary>
    Private Sub btnBackupStart_Click(sender As Object, e As EventArgs) Handles btnBackupStart.Click
        Dim fio As New clsFileIO
        Dim ErrMsg As String = ""
        Dim BackupPath As String = ""

        Dim backupfile As String

        backupfile = ""

        Call MsgOut(lblBackupMsg, "INFO", "")

        btnBackupStart.Enabled = False
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        BackupPath = lblBackupDir.Text.Trim

        If BackupPath.Trim = "" Then
            Call MsgOut(lblBackupMsg, "ERR", "「バックアップ所在」 を設定して下さい。")
            GoTo Err_End
        End If

        backupfile = BackupPath & "\" & txtBackupFile.Text & ".bak"
        ' An existing file with the same name stops the run here, because DBBackupMsSql sets
        ' Initialize and would overwrite that file's contents.
        If fio.pfCheckFile(backupfile) Then
            '既に同名ファイルが存在する場合
            Call MsgOut(lblBackupMsg, "ERR", "既にファイルが存在します。" & " 「バックアップファイル名」" & " を変更して下さい。")
            GoTo Err_End
        End If
        If txtBackupFile.Text.Trim = "" Then
            '「バックアップファイル名」が設定されていない
            Call MsgOut(lblBackupMsg, "ERR", "「バックアップファイル名」 が設定されていません。")
            GoTo Err_End
        End If

        'データベースバックアップ
        If Not DBBackupMsSql(backupfile) Then
            GoTo Err_End
        End If

        ' Reached only after the database backup succeeded; DBBackupMsSql shows its own error when
        ' it fails.
        If chkDBOnly.Checked = False Then
            'データベース以外
            Dim SystemPath As String
            Dim SrcCSVPath As String
            ' Source folders are resolved from the parent of the startup folder, the same base
            ' that the list and restore code use.
            SystemPath = Application.StartupPath & "\..\"

            SrcCSVPath = SystemPath & P_CSV_SAVE_DIR

            If Not fio.pfCopyDir(SrcCSVPath, BackupPath & "\" & txtBackupFile.Text & "_CSV\") Then
                Call MsgOut(lblBackupMsg, "ERR", "ＣＳＶデータの保存に失敗しました。")
                GoTo Err_End
            End If

            Dim SrcUnknownPath As String
            SrcUnknownPath = SystemPath & P_CSV_UNKNOWN_DIR

            If Not fio.pfCopyDir(SrcUnknownPath, BackupPath & "\" & txtBackupFile.Text & "_UNKNOWN") Then
                Call MsgOut(lblBackupMsg, "ERR", "ＵＮＫＮＯＷＮデータの保存に失敗しました。")
                GoTo Err_End
            End If

        End If

Err_End:
        fio = Nothing

        btnBackupStart.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

#End Region

#Region "復元"
    ''' <summary>
    ''' Only a confirmed .bak choice is stored; btnRestoreStart_Click checks the text again.
    ''' </summary>
    Private Sub btnRestoreShow_Click(sender As Object, e As EventArgs) Handles btnRestoreShow.Click
        Dim dlg As New clsDialog
        Dim backupFile As String = ""

        If dlg.dlgOpenFile("ファイル参照", "", "", "バックアップファイル(*.bak)|*.bak", backupFile, True, True) Then
            lblRestoreFile.Text = backupFile
        End If

        dlg = Nothing
    End Sub

    ''' <summary>
    ''' Restores either from a chosen .bak (rdoRestore) or from the fixed INITDB\TRACE_PC_INIT.bak.
    ''' In file mode, the live CSV and UNKNOWN folders are first moved under BACKUP and the current
    ''' database is backed up there. The database is then restored, and the CSV data is either
    ''' copied from the backup's sibling folders or rebuilt through FukugenCSV. In initial mode no
    ''' safety copy is made, and both folders are emptied after the restore.
    ''' </summary>
    Private Sub btnRestoreStart_Click(sender As Object, e As EventArgs) Handles btnRestoreStart.Click
        Dim fio As New clsFileIO
        Dim ErrMsg As String = ""

        Dim backupfile As String
        Dim backupfile2 As String
        Dim srcPath As String
        Dim destPath As String
        Dim systemPath As String

        Call MsgOut(lblRestoreMsg, "INFO", "")

        btnRestoreStart.Enabled = False
        srcPath = ""
        destPath = ""
        systemPath = Application.StartupPath & "\..\"

        If rdoRestore.Checked Then
            backupfile = lblRestoreFile.Text
            ' Nine characters is the shortest path text accepted; the next check requires the path
            ' to end in .bak.
            If lblRestoreFile.Text.Trim = "" Or lblRestoreFile.Text.Length < 9 Then
                Call MsgOut(lblRestoreMsg, "ERR", "バックアップファイル名が不正です。")
                GoTo Err_End
            End If

            '選択したファイルがバックアップファイルであることを確認
            backupfile2 = lblRestoreFile.Text.Substring(lblRestoreFile.Text.Length - 4, 4)
            If backupfile2 <> ".bak" Then
                Call MsgOut(lblRestoreMsg, "ERR", "バックアップファイルを選択して下さい。")
                GoTo Err_End
            End If

            '測定データをデーターベースより復元
            If chkCopyCSV.Checked = False Then
                'ＣＳＶデータの復元チェック
                srcPath = systemPath & P_CSV_SAVE_DIR
                ' With the box unticked, CSV data will be copied from the backup, so both sibling
                ' folders must exist before anything changes. Each folder name is the .bak path
                ' minus its last four characters plus a suffix; for example, X.bak gives X_CSV\
                ' and X_UNKNOWN.
                destPath = lblRestoreFile.Text.Trim.Substring(0, lblRestoreFile.Text.Trim.Length - 4) & "_CSV\"
                If Not fio.pfCheckDir(destPath) Then
                    Call MsgOut(lblRestoreMsg, "ERR", "ＣＳＶのバックアップが存在しない為、「測定データをデーターベースより復元」をチェックして下さい。")
                    GoTo Err_End
                End If

                srcPath = systemPath & P_CSV_UNKNOWN_DIR
                destPath = lblRestoreFile.Text.Trim.Substring(0, lblRestoreFile.Text.Trim.Length - 4) & "_UNKNOWN"
                If Not fio.pfCheckDir(destPath) Then
                    Call MsgOut(lblRestoreMsg, "ERR", "未登録データのバックアップが存在しない為、「測定データをデーターベースより復元」をチェックして下さい。")
                    GoTo Err_End
                End If

            End If

        Else
            ' The initial database file path is fixed, and no file-name checks apply in this mode.
            backupfile = systemPath & "INITDB\TRACE_PC_INIT.bak"
        End If

        ' Everything above only validates input; changes begin after the user confirms.
        If MessageBox.Show("データ復元を行うと、現在のデータは全て変更されます。" & vbCr & _
                            "" & vbCr & _
                            "よろしいですか？", "データ復元確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            If rdoRestore.Checked Then

                '現在のデータを一旦バックアップ
                Dim TmpFullPath As String
                ' The BACKUP folder holds one safety copy of the current data. An existing folder
                ' is deleted, then the folder is made, so each restore keeps only the copy from the
                ' latest run.
                TmpFullPath = systemPath & P_DATA_BACKUP_DIR
                If fio.pfCheckDir(TmpFullPath) Then
                    If Not fio.pfDeleteDir(TmpFullPath) Then
                        Call MsgOut(lblRestoreMsg, "ERR", "バックアップフォルダの削除に失敗しました。")
                        GoTo Err_End
                    End If
                End If
                If Not fio.pfMakeDir(TmpFullPath) Then
                    Call MsgOut(lblRestoreMsg, "ERR", "バックアップフォルダの作成に失敗しました。")
                    GoTo Err_End
                End If

                'ＣＳＶフォルダをＢＡＣＫＵＰへ移動
                srcPath = systemPath & P_CSV_SAVE_DIR
                ' The CSV folder is created if it is absent, so the move below always has a
                ' source.
                If Not fio.pfCheckDir(srcPath) Then
                    If Not fio.pfMakeDir(srcPath) Then
                        Call MsgOut(lblRestoreMsg, "ERR", "ＣＳＶフォルダ作成に失敗しました。")
                        GoTo Err_End
                    End If
                End If

                ' The live CSV folder becomes BACKUP\<BackupDefault>_CSV\. A failure from here
                ' until the database restore jumps to Restore_ERR, which moves the parked folders
                ' back.
                If Not fio.fpMoveDir(systemPath & P_CSV_SAVE_DIR, systemPath & "BACKUP\" & BackupDefault & "_CSV\") Then
                    Call MsgOut(lblRestoreMsg, "ERR", "ＣＳＶファイルの移動に失敗しました。")
                    GoTo Restore_ERR
                End If

                'ＵＮＫＮＯＷＮフォルダをＢＡＣＫＵＰへ移動
                srcPath = systemPath & P_CSV_UNKNOWN_DIR
                If Not fio.pfCheckDir(srcPath) Then
                    If Not fio.pfMakeDir(srcPath) Then
                        Call MsgOut(lblRestoreMsg, "ERR", "ＵＮＫＮＯＷＮフォルダ作成に失敗しました。")
                        GoTo Err_End
                    End If
                End If
                If Not fio.fpMoveDir(systemPath & P_CSV_UNKNOWN_DIR, systemPath & "BACKUP\" & BackupDefault & "_UNKNOWN") Then
                    Call MsgOut(lblRestoreMsg, "ERR", "未登録ファイルの移動に失敗しました。")
                    GoTo Restore_ERR
                End If

                'データベースのバックアップ
                TmpFullPath = systemPath & "BACKUP\" & BackupDefault & ".bak"
                ' If the safety backup of the current database fails, the user may continue
                ' without it. Declining moves the parked folders back.
                If Not DBBackupMsSql(TmpFullPath) Then
                    If MessageBox.Show("現在のデータベースのバックアップに失敗しました。" & vbCr & _
                            "" & vbCr & _
                            "処理を継続しますか？", "データ復元確認", MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
                        '戻り
                        GoTo Restore_ERR
                    End If
                End If
            End If

            ' Runs in both modes. On failure in file mode, the parked folders are moved back
            ' before exiting. DBRestoreMsSql has already shown its error.
            If Not DBRestoreMsSql(backupfile) Then
                If rdoRestore.Checked Then
                    '退避したＣＳＶフォルダを戻す
                    If Not fio.fpMoveDir(systemPath & "BACKUP\" & BackupDefault & "_CSV\", systemPath & P_CSV_SAVE_DIR) Then
                        Call MsgOut(lblRestoreMsg, "ERR", "ＣＳＶファイルの移動に失敗しました。")
                    End If

                    '退避したＵＮＫＮＯＷＮフォルダを戻す
                    If Not fio.fpMoveDir(systemPath & "BACKUP\" & BackupDefault & "_UNKNOWN", systemPath & P_CSV_UNKNOWN_DIR) Then
                        Call MsgOut(lblRestoreMsg, "ERR", "未登録ファイルの移動に失敗しました。")
                    End If
                    GoTo Err_End
                Else
                    GoTo Err_End
                End If
            End If

            ' File mode brings CSV data back from the backup or from the database; initial mode
            ' deletes the live CSV and UNKNOWN folders and recreates them empty.
            If rdoRestore.Checked Then
                'ＣＳＶファイルデータのコピー
                If chkCopyCSV.Checked = False Then
                    srcPath = systemPath & P_CSV_SAVE_DIR
                    destPath = lblRestoreFile.Text.Trim.Substring(0, lblRestoreFile.Text.Trim.Length - 4) & "_CSV\"
                    ' destPath holds the backup's folder and srcPath the live one, so this copies
                    ' backup data into the live CSV folder.
                    If Not fio.pfCopyDir(destPath, srcPath) Then
                        Call MsgOut(lblRestoreMsg, "ERR", "ＣＳＶデータの保存に失敗しました。")
                        GoTo Err_End
                    End If

                    srcPath = systemPath & P_CSV_UNKNOWN_DIR
                    destPath = lblRestoreFile.Text.Trim.Substring(0, lblRestoreFile.Text.Trim.Length - 4) & "_UNKNOWN"
                    If Not fio.pfCopyDir(destPath, srcPath) Then
                        Call MsgOut(lblRestoreMsg, "ERR", "ＣＳＶデータの保存に失敗しました。")
                        GoTo Err_End
                    End If
                Else
                    'データベースより復元
                    If Not FukugenCSV(systemPath & P_CSV_SAVE_DIR, ErrMsg) Then
                        Call MsgOut(lblRestoreMsg, "ERR", "測定データの展開に失敗しました。" & ErrMsg)
                        GoTo Err_End
                    End If
                    ' In this branch, UNKNOWN data parked under BACKUP is not brought back; an
                    ' empty live UNKNOWN folder is created instead.
                    If Not fio.pfMakeDir(systemPath & P_CSV_UNKNOWN_DIR) Then
                        Call MsgOut(lblRestoreMsg, "ERR", "未登録フォルダの作成に失敗しました。")
                        GoTo Err_End
                    End If
                End If

            Else
                'ＣＳＶフォルダ
                If Not fio.pfDeleteDir(systemPath & P_CSV_SAVE_DIR) Then
                    Call MsgOut(lblRestoreMsg, "ERR", "ＣＳＶフォルダの削除に失敗しました。")
                    GoTo Err_End
                End If
                If Not fio.pfMakeDir(systemPath & P_CSV_SAVE_DIR) Then
                    Call MsgOut(lblRestoreMsg, "ERR", "ＣＳＶフォルダの作成に失敗しました。")
                    GoTo Err_End
                End If
                'ＵＮＫＮＯＷＮフォルダ
                If Not fio.pfDeleteDir(systemPath & P_CSV_UNKNOWN_DIR) Then
                    Call MsgOut(lblRestoreMsg, "ERR", "未登録フォルダの削除に失敗しました。")
                    GoTo Err_End
                End If
                If Not fio.pfMakeDir(systemPath & P_CSV_UNKNOWN_DIR) Then
                    Call MsgOut(lblRestoreMsg, "ERR", "未登録フォルダの作成に失敗しました。")
                    GoTo Err_End
                End If
            End If

' Success path; the jump skips the move-back block below.
FukugenNext:
            Call MsgOut(lblRestoreMsg, "INFO", "データ復元が完了しました。")
            GoTo Err_End

' Reached only from the safety steps before the database restore. It moves the parked folders back
' to their live names.
Restore_ERR:
            '上記処理中のエラー時、退避したファイルを復元
            If Not fio.fpMoveDir(systemPath & "BACKUP\" & BackupDefault & "_CSV\", systemPath & P_CSV_SAVE_DIR) Then
                Call MsgOut(lblRestoreMsg, "ERR", "ＣＳＶファイルの移動に失敗しました。")
            End If

            If Not fio.fpMoveDir(systemPath & "BACKUP\" & BackupDefault & "_UNKNOWN", systemPath & P_CSV_UNKNOWN_DIR) Then
                Call MsgOut(lblRestoreMsg, "ERR", "未登録ファイルの移動に失敗しました。")
            End If
        End If


' Common exit for success, validation errors and failures.
Err_End:
        fio = Nothing

        btnRestoreStart.Enabled = True
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    '-----------------------------------------------------------------------
    ' 機能      : 保存されているCSVデータを復元
    ' 備考　　  : なし
    '-----------------------------------------------------------------------
    Private Function FukugenCSV(ByVal sBasePath As String, ByRef sErrMsg As String) As Boolean
        ' Shows a progress message and lets the form repaint with DoEvents before the long
        ' RecoverCSV call. Its result and error text are passed straight back to the caller.
        Dim sql As New clsSqlmdl

        FukugenCSV = False

        Call MsgOut(lblRestoreMsg, "INFO", "測定データを展開中です。　しばらくお待ちください。　・・・　")
        System.Windows.Forms.Application.DoEvents()

        If sql.RecoverCSV(sBasePath, sErrMsg) Then
            FukugenCSV = True
        End If

    End Function


    '-----------------------------------------------------------------------
    ' 機能      : データベースのバックアップ
    ' 備考　　  : なし
    '-----------------------------------------------------------------------
    Private Function DBBackupMsSql(ByVal sDBBackupFile As String) As Boolean

        ' Makes a full SMO backup of DB_DataBaseName on DB_ServerInstanceName into sDBBackupFile,
        ' using Windows authentication. Initialize overwrites any backup sets already in that
        ' file, and the file path is opened by the SQL Server service, so it must be reachable
        ' from the server. Returns True only when SqlBackup completes. Any exception is shown on
        ' lblBackupMsg, which also receives the status text when the restore calls this, and the
        ' function then returns False.
        DBBackupMsSql = False

        Call MsgOut(lblBackupMsg, "INFO", "バックアップ実行中です。　・・・　しばらくお待ちください。　・・・　")
        System.Windows.Forms.Application.DoEvents()

        Dim server As New Microsoft.SqlServer.Management.Smo.Server
        Dim bkp As New Microsoft.SqlServer.Management.Smo.Backup

        Try
            'インスタンス指定
            server.ConnectionContext.ServerInstance = DB_ServerInstanceName
            'ログイン情報 :: SQL Serverへの接続認証をWindows標準にする
            server.ConnectionContext.LoginSecure = True

            'バックアップ設定
            '動作そのもの->「データベース」を指定
            bkp.Action = Microsoft.SqlServer.Management.Smo.BackupActionType.Database '完全バックアップの場合
            'バックアップするデータベース
            bkp.Database = DB_DataBaseName
            '差分バックアップの場合 true にする
            bkp.Incremental = False
            '既存のバックアップメディアに上書きする場合 true にする
            bkp.Initialize = True
            'バックアップ後にログを切り捨てる
            bkp.LogTruncation = Microsoft.SqlServer.Management.Smo.BackupTruncateLogType.Truncate
            Dim strBackupFileName As String
            strBackupFileName = sDBBackupFile

            'バックアップデバイスの定義
            '保存場所：サーバー上のファイル
            '保存ファイル名:ファイル名
            Dim deviceItem As New Microsoft.SqlServer.Management.Smo.BackupDeviceItem(strBackupFileName, Microsoft.SqlServer.Management.Smo.DeviceType.File)
            'デバイスの追加
            bkp.Devices.Add(deviceItem)

            'パフォーマンス設定
            '進捗通知が起こる処理の周期
            bkp.PercentCompleteNotification = 10

            'DBバックアップ実行
            bkp.SqlBackup(server)

            Call MsgOut(lblBackupMsg, "INFO", "データベースのバックアップが完了しました。")
            DBBackupMsSql = True

        Catch ex As Exception
            Call MsgOut(lblBackupMsg, "ERR", "データベースのバックアップでエラーが発生しました。" & ex.Message)
        End Try

    End Function

    '-----------------------------------------------------------------------
    ' 機能      : データベースの復元
    ' 備考　　  : なし
    '-----------------------------------------------------------------------
    Private Function DBRestoreMsSql(ByVal sDBBackupFile As String) As Boolean
        Dim server As New Microsoft.SqlServer.Management.Smo.Server
        Dim bkp As New Microsoft.SqlServer.Management.Smo.Backup
        Dim rsr As New Microsoft.SqlServer.Management.Smo.Restore
        Dim rf As New Microsoft.SqlServer.Management.Smo.RelocateFile
        Dim rf_log As New Microsoft.SqlServer.Management.Smo.RelocateFile

        DBRestoreMsSql = False

        Call MsgOut(lblRestoreMsg, "INFO", "データベース復元中です。　・・・　しばらくお待ちください。　・・・　")
        System.Windows.Forms.Application.DoEvents()

        Try
            'インスタンス指定
            server.ConnectionContext.ServerInstance = DB_ServerInstanceName
            'ログイン情報 :: SQL Serverへの接続認証をWindows標準にする
            server.ConnectionContext.LoginSecure = True


            Dim strBackupFileName As String
            strBackupFileName = sDBBackupFile

            'バックアップデバイスの定義
            '保存ファイル名:ファイル名
            Dim deviceItem As New Microsoft.SqlServer.Management.Smo.BackupDeviceItem(strBackupFileName, Microsoft.SqlServer.Management.Smo.DeviceType.File)
            'デバイスの追加
            rsr.Devices.Add(deviceItem)

            Dim sReturn As String = ""
            'バックアップの整合性を検証する
            If Not rsr.SqlVerify(server, sReturn) Then
                Call MsgOut(lblRestoreMsg, "ERR", sReturn)
                GoTo procEnd
            End If

            Dim DbName As String
            DbName = DB_DataBaseName

            rf.LogicalFileName = DB_LogicalFileName_Mdf                                  ' ファイル名を定義する
            rf.PhysicalFileName = DB_PhysicalFileName_Mdf           ' ファイルのパスを定義する
            rf_log.LogicalFileName = DB_LogicalFileName_Log                          ' ログを定義する
            rf_log.PhysicalFileName = DB_PhysicalFileName_Log       ' ログを定義する
            rsr.RelocateFiles.Add(rf)                                        ' ファイルのパスを指定する
            rsr.RelocateFiles.Add(rf_log)                                    ' ログを指定する
            rsr.Action = Microsoft.SqlServer.Management.Smo.RestoreActionType.Database
            rsr.Database = DbName                                            ' データベースを選択する
            ' ReplaceDatabase lets the restore overwrite a database that already exists under this
            ' name.
            rsr.ReplaceDatabase = True
            rsr.PercentCompleteNotification = 10
            rsr.SqlRestore(server)                                          ' SQL Serverに命令を送る

            Call MsgOut(lblRestoreMsg, "INFO", "データベースの復元が完了しました。")
            DBRestoreMsSql = True

        Catch ex As Exception
            Call MsgOut(lblRestoreMsg, "ERR", "データベースの復元中にエラーが発生しました。" & ex.Message)
        End Try

procEnd:


    End Function

#End Region

    ''' <summary>
    ''' ERR shows the text in red, INFO in blue, and any other mode in black. Passing INFO with an
    ''' empty message is how callers clear the label.
    ''' </summary>
    Private Sub MsgOut(ByVal objMsg As System.Windows.Forms.Label, ByVal sMode As String, ByVal sMsg As String)

        Select Case sMode
            Case "ERR"
                objMsg.ForeColor = Color.Red
            Case "INFO"
                objMsg.ForeColor = Color.Blue
            Case Else
                objMsg.ForeColor = Color.Black
        End Select

        objMsg.Text = sMsg

    End Sub

    ''' <summary>
    ''' Shared by the close buttons on all three tabs; the form is closed and then disposed.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click, btnBackupClose.Click, btnRestoreClose.Click
        Me.Close()
        Me.Dispose()

    End Sub

End Class
