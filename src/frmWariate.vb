''' <summary>
''' Lets the operator attach measurement CSV files waiting in the UNKNOWN folder to a customer, or
''' release a customer's measurements back to that folder. The customer is picked in a dialog and
''' shown in txtKNo and txtName. The radio buttons choose the mode and clear the grid. btnDisp fills
''' the grid either from UNKNOWN subfolders on disk or from the customer's measurement management
''' records read through clsSqlmdl. btnAction then processes the ticked rows and refreshes the list.
''' Hidden columns 2 and 3 carry the folder and file name that every database and file step uses as
''' its key, and every result is reported through MsgOut on lblMsg.
''' </summary>
Public Class frmWariate
    ''' <summary>
    ''' フォームがロードされた時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub frmWariate_Load(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles MyBase.Load
        ' 最大化最小化禁止、サイズ変更禁止にする
        Me.FormBorderStyle = FormBorderStyle.FixedSingle

        ' Assign mode is the starting state. If this assignment changes the value, the
        ' CheckedChanged handler also runs, setting the action caption and clearing the grid.
        rdoWariate.Checked = True
        rdoKaijyo.Checked = False
        ' The customer boxes are disabled, so btnKokyaku_Click is the only place that fills them.
        ' A white background keeps the chosen customer readable.
        txtKNo.Enabled = False
        txtKNo.BackColor = Color.White
        txtName.Enabled = False
        txtName.BackColor = Color.White

        ' グリッド
        Dim cl As DataGridViewColumn
        With GridIchiran
            ' Row order is set by the fill routines, with the newest folder first, so header-click
            ' sorting is switched off on every column.
            For Each cl In .Columns
                cl.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            ' Rows come only from the fill routines. With no new-row placeholder, every loop over
            ' RowCount reads a real row in column 1.
            .AllowUserToAddRows = False
            .RowHeadersVisible = False
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .AllowUserToResizeColumns = False
            .AllowUserToResizeRows = False

            ' Only the tick box in column 1 is editable. Hidden columns 2 and 3 hold the folder
            ' and file name read back by index in KokyakuWariate and KokyakuKaijyo, so the column
            ' positions must not change.
            .Columns(0).ReadOnly = True                             ' 行
            .Columns(1).ReadOnly = False                            ' チェック
            .Columns(2).ReadOnly = True                             ' フォルダ名
            .Columns(2).Visible = False                             ' フォルダ名
            .Columns(3).ReadOnly = True                             ' ファイル名
            .Columns(3).Visible = False                             ' ファイル名
            .Columns(4).ReadOnly = True                             ' 測定日
            .Columns(5).ReadOnly = True                             ' 時刻
            .Columns(6).ReadOnly = True                             ' 種別
            .Columns(7).ReadOnly = True                             ' 通番
        End With

        '--- 初期表示
        Call MsgOut(lblMsg, "INFO", "「顧客割当」 または 「顧客解除」 をチェックし、「参照」 をクリックした下さい。")

    End Sub
    ''' <summary>
    ''' [閉じる] クリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnClose_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles btnClose.Click

        ' Dispose runs after Close, so the form instance cannot be shown again.
        Me.Close()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' [顧客割当] または [割当解除] チェック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdoWariate_CheckedChanged(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles rdoWariate.CheckedChanged

        ' This handler runs on both check and uncheck and sets the caption either way. The grid is
        ' cleared because rows listed for one mode must not be processed by the other mode's
        ' action.
        btnAction.Text = "顧客割当"
        Me.GridIchiran.Rows.Clear()
    End Sub
    Private Sub rdoKaijyo_CheckedChanged(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) Handles rdoKaijyo.CheckedChanged

        btnAction.Text = "割当解除"
        Me.GridIchiran.Rows.Clear()
    End Sub
    ''' <summary>
    ''' [一覧表示] クリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnDisp_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) Handles btnDisp.Click

        ' The label is emptied first so that the test below can tell whether a list routine wrote
        ' an error into it.
        Call MsgOut(lblMsg, "INFO", "")
        Me.Cursor = Cursors.WaitCursor

        ' Assign mode lists unassigned files from disk. Release mode lists records already held by
        ' the customer in txtKNo.
        If rdoWariate.Checked Then
            Call DispWariateIchiran()
        Else
            Call DispKaijyoIchiran()
        End If

        ' A list that failed keeps its error message in place of the instruction.
        If lblMsg.Text = "" Then Call MsgOut(lblMsg, "INFO", "「測定データ一覧」・「選択」 をチェックし、「顧客割当」・「割当解除」 をクリックして下さい。")
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' [顧客割当] または [割当解除] クリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnAction_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles btnAction.Click
        '--- メッセージクリア
        Call MsgOut(lblMsg, "INFO", "")

        '--- 顧客名指定チェック
        If txtKNo.Text.Trim() = "" Then
            ' Without a customer number no record can be written or deleted, so the method returns
            ' before touching any data.
            Call MsgOut(lblMsg, "ERR", "顧客が設定されていません。")
            Exit Sub
        End If


        Me.Cursor = Cursors.WaitCursor
        ' The boolean result of the action is not read. The list is refreshed whether the run
        ' finished or stopped midway, and any error text stays in lblMsg because the refresh does
        ' not clear it.
        If rdoWariate.Checked = True Then
            '--- 顧客割当
            Call KokyakuWariate()
            '--- 一覧表示
            Call DispWariateIchiran()
        Else
            '--- 割当解除
            If MessageBox.Show("顧客割当を解除します。" & vbCr & vbCr & "よろしいですか？", _
                                "顧客情報　解除確認", _
                                MessageBoxButtons.YesNo) = DialogResult.Yes Then

                ' Release happens only after Yes. The refreshed list re-reads the customer's
                ' records, so released rows drop out.
                Call KokyakuKaijyo()
                '--- 一覧表示
                Call DispKaijyoIchiran()
            End If
        End If
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' [参照] ボタンクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnKokyaku_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles btnKokyaku.Click

        '--- インスタンス
        Dim objSql As New clsSqlmdl
        Dim dlg As dlgKokyaku
        Dim Kokyaku As New clsDefine.KOKYAKU

        dlg = New dlgKokyaku()

        '--- メッセージクリア
        Call MsgOut(lblMsg, "INFO", "")

        ' The dialog's position is set from this form's own Top and Left plus fixed pixel offsets.
        dlg.pbTop = Me.Top + 210
        dlg.pbLeft = Me.Left + 25
        dlg.ShowDialog()

        ' Only OK with a non-blank name replaces the customer. Cancel or a blank name leaves the
        ' previous customer in the boxes and still shows the next instruction.
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            If dlg.sKokyakuName.Trim() <> "" Then
                '--- 名称表示
                Me.txtName.Text = dlg.sKokyakuName
                '--- 顧客番号表示
                Me.txtKNo.Text = dlg.sKokyakuCode

                '--- 顧客情報取得
                Kokyaku.sKokyakuNo = Me.txtKNo.Text
                ' GetKokyakuInf is called only to confirm the customer can be read; the filled
                ' structure is not used afterwards. On failure the GoTo skips the instruction so
                ' the error stays visible, although the boxes already hold the new customer.
                If objSql.GetKokyakuInf(Kokyaku) = False Then
                    Call MsgOut(lblMsg, "ERR", "「顧客情報」の取得に失敗しました。")
                    GoTo END_PROC
                End If
            End If
        End If
        '--- メッセージ
        Call MsgOut(lblMsg, "INFO", "「一覧表示」 をクリックして下さい。")
END_PROC:

        ' END_PROC is reached on every path, so the dialog is disposed whether or not the lookup
        ' failed.
        dlg.Dispose()
        dlg = Nothing
    End Sub
    ''' <summary>
    ''' [全て選択] クリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnAllSelect_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles btnAllSelect.Click
        Dim i As Integer

        ' Column 1 is the tick box. With an empty grid the loop body never runs.
        For i = 0 To Me.GridIchiran.RowCount - 1
            Me.GridIchiran.Item(1, i).Value = True
        Next
    End Sub
    ''' <summary>
    ''' [全て解除] クリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnAllKaijyo_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles btnAllKaijyo.Click
        Dim i As Integer

        For i = 0 To Me.GridIchiran.RowCount - 1
            Me.GridIchiran.Item(1, i).Value = False
        Next
    End Sub
    ''' <summary>
    ''' 「測定データ一覧」 を表示する関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DispWariateIchiran()
        '--- ローカル変数の定義
        Dim objIO As New clsFileIO
        Dim objDef As New clsDefine
        ' Each array starts as one empty element and is handed to a pf call to receive its list.
        Dim sCsvDir() As String = {""}  ' フォルダー
        Dim sCsvFile() As String = {""} ' ファイル
        Dim row As DataGridViewRow
        Dim iRows As Integer
        Dim i As Integer
        Dim sCsvPath As String
        Dim sCheckKind As String
        Dim sFdtFile() As String = {""}
        Dim sCsvUnknownPath As String
        Dim j As Integer
        Dim k As Integer
        Dim m As Integer

        ' The trailing backslash matters: the Substring below removes exactly this many characters,
        ' leaving the 8-character folder name.
        sCsvUnknownPath = Application.StartupPath & "\..\UNKNOWN\"

        '--- 一覧クリア
        Me.GridIchiran.Rows.Clear()

        ' When pfGetDirs returns False the grid stays empty and no message is written, so
        ' btnDisp_Click shows its normal instruction.
        If objIO.pfGetDirs(sCsvUnknownPath, P_CSV_DIRPTN, sCsvDir) Then
            For i = 0 To sCsvDir.Length - 1
                ' This relies on every returned entry starting with sCsvUnknownPath. A shorter
                ' entry makes Substring throw.
                sCsvDir(i) = sCsvDir(i).Substring(sCsvUnknownPath.Length, 8)
            Next
            '--- フォルダー一覧の降順設定
            Array.Sort(sCsvDir)
            ' Sorting ascending and then reversing puts the newest folder first, because the 8
            ' characters read as year, month and day. For example, "AAAA0315" comes before
            ' "AAAA0102".
            Array.Reverse(sCsvDir)
            ' m runs across all folders, so the No column counts 1..n without restarting per
            ' folder. The scroll step at the end also checks it.
            m = 0
            For j = 0 To sCsvDir.Length - 1
                sCsvPath = sCsvUnknownPath & sCsvDir(j) & "\"

                ' Each dated folder is listed for files matching P_CSV_SERCHPTN.
                If objIO.pfGetFiles(sCsvPath, P_CSV_SERCHPTN, sFdtFile) Then
                    iRows = 0
                    For i = 0 To sFdtFile.Length - 1
                        ' Only paths exactly P_CSV_LENGTH characters longer than the folder path
                        ' are kept. sCsvFile is reused between folders and can hold leftover
                        ' entries past iRows, but every loop below stops at iRows - 1.
                        If sFdtFile(i).Length = (sCsvPath.Length + P_CSV_LENGTH) Then
                            ReDim Preserve sCsvFile(iRows)
                            sCsvFile(iRows) = sFdtFile(i)
                            iRows = iRows + 1
                        End If
                    Next

                    ' The folder prefix is cut off, leaving only the bare file name stored in the
                    ' hidden column.
                    For i = 0 To iRows - 1
                        sCsvFile(i) = sCsvFile(i).Substring(sCsvPath.Length, P_CSV_LENGTH)
                    Next

                    '--- 行の挿入
                    For i = 0 To iRows - 1
                        '--- 新規行作成
                        row = New DataGridViewRow
                        ' CreateCells gives the row the grid's column layout, so Cells(0) to
                        ' Cells(7) exist before the values are set.
                        row.CreateCells(Me.GridIchiran)

                        '--- 各項目の設定
                        With row
                            m = m + 1
                            '--- [No]
                            .Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                            .Cells(0).Value = m
                            '--- [選択]
                            .Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .Cells(1).Value = False
                            '--- フォルダ名
                            .Cells(2).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            ' These hidden values are the keys KokyakuWariate reads back for the
                            ' database insert and the file delete.
                            .Cells(2).Value = sCsvDir(j)
                            '--- ファイル名
                            .Cells(3).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .Cells(3).Value = sCsvFile(i)
                            '--- [測定日]
                            .Cells(4).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            ' The date is split from the folder name, so "AAAABBCC" is shown as
                            ' "AAAA/BB/CC".
                            .Cells(4).Value = sCsvDir(j).Substring(0, 4) & "/" & sCsvDir(j).Substring(4, 2) & "/" & sCsvDir(j).Substring(6, 2)
                            '--- [測定時刻]
                            .Cells(5).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            ' The first four characters of the file name give the time, so a name
                            ' starting "0930" shows "09:30".
                            .Cells(5).Value = sCsvFile(i).Substring(0, 2) & ":" & sCsvFile(i).Substring(2, 2)
                            '--- [種別]
                            sCheckKind = sCsvFile(i).Substring(sCsvFile(i).Length - 8, 2)
                            .Cells(6).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            k = Array.IndexOf(objDef.P_CsvKind, sCheckKind)
                            If k >= 0 Then
                                .Cells(6).Value = objDef.P_CsvKindName(k)
                            Else
                                .Cells(6).Value = ""
                            End If
                            '--- [通番]
                            .Cells(7).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            ' The serial number is characters 6 and 7 of the file name.
                            .Cells(7).Value = sCsvFile(i).Substring(6, 2)

                        End With

                        Me.GridIchiran.Rows.Add(row)
                    Next i
                End If
            Next j

            ' Scrolling to row 0 is skipped when no row was added, since index 0 would then be out
            ' of range.
            If m > 0 Then Me.GridIchiran.FirstDisplayedScrollingRowIndex = 0

            Me.GridIchiran.Visible = True
        End If
        '--- インスタンス開放
        objIO = Nothing
        objDef = Nothing
    End Sub
    ''' <summary>
    ''' 「測定データ一覧」 を表示する関数
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DispKaijyoIchiran()
        '--- ローカル変数の定義
        Dim objSql As New clsSqlmdl
        Dim objDef As New clsDefine
        Dim sKeisoku() As String = {""}
        Dim sKokyaku() As String = {""}
        Dim row As DataGridViewRow
        Dim j As Integer
        Dim sCheckKind As String

        Dim sKnoCode As String
        Dim i, k As Integer

        '--- 一覧クリア
        Me.GridIchiran.Rows.Clear()

        '--- 計測管理から取得
        sKnoCode = Me.txtKNo.Text
        ' The call fills two parallel arrays for this customer: folder names in sKeisoku and file
        ' names in sKokyaku. An empty first element means no records, and the method leaves an
        ' empty grid with no message.
        If objSql.GetKeisokuKanri(sKnoCode, sKeisoku, sKokyaku) Then
            If sKeisoku(0).Length = 0 Then Exit Sub
        Else
            ' The error stays in lblMsg, so btnDisp_Click does not overwrite it with the
            ' instruction.
            Call MsgOut(lblMsg, "ERR", "計測管理の取得に失敗しました。 >" & sKnoCode)
            Exit Sub
        End If
        '--- データグリッドに設定
        k = 0
        ' Rows use the same column layout as the assign list, so KokyakuKaijyo reads columns 2 and
        ' 3 the same way.
        For i = 0 To sKeisoku.Length - 1
            '--- 新規行作成
            row = New DataGridViewRow
            row.CreateCells(Me.GridIchiran)

            '--- 各項目の設定
            With row
                k = k + 1
                '--- [No]
                .Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Cells(0).Value = k
                '--- [選択]
                .Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Cells(1).Value = False
                '--- フォルダ名
                .Cells(2).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(2).Value = sKeisoku(i)
                '--- ファイル名
                .Cells(3).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(3).Value = sKokyaku(i)
                '--- [測定日]
                .Cells(4).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Cells(4).Value = sKeisoku(i).Substring(0, 4) & "/" & sKeisoku(i).Substring(4, 2) & "/" & sKeisoku(i).Substring(6, 2)
                '--- [測定時刻]
                .Cells(5).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Cells(5).Value = sKokyaku(i).Substring(0, 2) & ":" & sKokyaku(i).Substring(2, 2)
                '--- [種別]
                sCheckKind = sKokyaku(i).Substring(sKokyaku(i).Length - 8, 2)
                .Cells(6).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                j = Array.IndexOf(objDef.P_CsvKind, sCheckKind)
                If j >= 0 Then
                    .Cells(6).Value = objDef.P_CsvKindName(j)
                Else
                    .Cells(6).Value = ""
                End If
                '--- [通番]
                .Cells(7).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Cells(7).Value = sKokyaku(i).Substring(6, 2)

            End With

            Me.GridIchiran.Rows.Add(row)
        Next i

        ' At least one row exists here because sKeisoku(0) was not empty, so index 0 is valid
        ' without a guard.
        Me.GridIchiran.FirstDisplayedScrollingRowIndex = 0
        Me.GridIchiran.Visible = True
        '--- インスタンス開放
        objSql = Nothing
        objDef = Nothing
    End Sub
    ''' <summary>
    ''' 指定された顧客を割り当てる関数
    ''' </summary>
    ''' <returns>True:成功 , False:失敗</returns>
    ''' <remarks></remarks>
    Private Function KokyakuWariate() As Boolean
        '--- ローカル変数の定義
        Dim objSql As New clsSqlmdl
        Dim sCsvPath As String       'csvデータ
        Dim iRows As Integer
        Dim i As Integer
        Dim sDate As String
        Dim sFileName As String
        Dim bRtnCode As Boolean
        Dim sErrMsg As String = ""
        Dim sErrPath As String = ""

        '--- メッセージクリア
        Call MsgOut(lblMsg, "INFO", "")

        'カーソルをビジー状態にする
        Me.Cursor = Cursors.WaitCursor

        ' The result stays False unless every step below succeeds.
        bRtnCode = False
        iRows = 0

        '--- 顧客データ作成
        For i = 0 To Me.GridIchiran.RowCount - 1
            ' This first pass only checks. Every ticked row is looked up before any change, so an
            ' already registered file stops the run with nothing written. sErrMsg receives the
            ' holder shown in the message.
            If Me.GridIchiran.Item(1, i).Value = True Then
                iRows = iRows + 1

                sDate = Me.GridIchiran.Item(2, i).Value
                sFileName = Me.GridIchiran.Item(3, i).Value
                If objSql.ChkKeisokuKanri(sDate, sFileName, sErrMsg) Then
                    Call MsgOut(lblMsg, "ERR", sDate & "\" & sFileName & " は、" & sErrMsg & " で既に登録されています。")
                    GoTo END_PROC
                End If
            End If
        Next
        ' With no tick, nothing is changed and the run reports an error.
        If iRows = 0 Then
            Call MsgOut(lblMsg, "ERR", "何も選択されていません。")
            GoTo END_PROC
        End If

        ' The second pass adds the record and then deletes the file, one row at a time. A failure
        ' stops the loop, leaving earlier rows already assigned and removed from UNKNOWN.
        For i = 0 To Me.GridIchiran.RowCount - 1
            If Me.GridIchiran.Item(1, i).Value = True Then

                sDate = Me.GridIchiran.Item(2, i).Value
                sFileName = Me.GridIchiran.Item(3, i).Value
                ' No trailing backslash here; DeleteCsvDataUnknown adds the separator itself.
                sCsvPath = Application.StartupPath & "\..\UNKNOWN"
                '--- 計測管理に割り当てデータの追加
                If objSql.MakeKeisokuKanriData(Me.txtKNo.Text, sDate, sFileName) = False Then
                    Call MsgOut(lblMsg, "ERR", "計測管理の登録に失敗しました。 : " & sCsvPath & "\" & sDate & "\" & sFileName)
                    GoTo END_PROC
                End If
                ' The file is deleted only after its record was added, so a failed insert leaves
                ' the file listed as unassigned.
                If DeleteCsvDataUnknown(sCsvPath, sDate, sFileName, sErrPath) = False Then
                    Call MsgOut(lblMsg, "ERR", "未登録データ　削除エラー : " & sCsvPath & "\" & sDate & "\" & sFileName)
                    GoTo END_PROC
                End If

            End If
        Next

        ' Success is reported only after every ticked row has been both registered and deleted.
        bRtnCode = True
        Call MsgOut(lblMsg, "INFO", "顧客割当が完了しました。")
END_PROC:

        'カーソルを元に戻す
        Me.Cursor = Cursors.Default

        Return bRtnCode
    End Function

    Private Function KokyakuKaijyo() As Boolean
        '--- ローカル変数の定義
        Dim objSql As New clsSqlmdl
        Dim sDate As String
        Dim sFileName As String
        Dim bRtnCode As Boolean
        Dim sErrMsg As String = ""
        Dim sErrPath As String = ""
        Dim i As Integer
        Dim iRows As Integer
        Dim sCsvPath As String
        Dim sUnknownPath As String

        '--- メッセージクリア
        Call MsgOut(lblMsg, "INFO", "")

        bRtnCode = False

        ' The CSV root ends with a backslash because CopyCsvToUnknown appends the date directly,
        ' while the UNKNOWN root does not because that function adds the separator itself.
        sCsvPath = Application.StartupPath & "\..\CSV\"
        sUnknownPath = Application.StartupPath & "\..\UNKNOWN"

        '--- 対象データ数取得
        iRows = 0
        ' There is no separate check pass here. Each ticked row is released as it is met, so a
        ' failure leaves earlier rows already released. The "nothing selected" error comes only
        ' after a full scan finds no tick.
        For i = 0 To Me.GridIchiran.RowCount - 1
            If Me.GridIchiran.Item(1, i).Value = True Then
                iRows = iRows + 1

                sDate = Me.GridIchiran.Item(2, i).Value
                sFileName = Me.GridIchiran.Item(3, i).Value
                '--- 未登録データ用フォルダーへのコピー
                If CopyCsvToUnknown(sCsvPath, sUnknownPath, sDate, sFileName, sErrPath) = False Then
                    Call MsgOut(lblMsg, "ERR", "割当解除に失敗しました。" & sErrPath & " >" & sUnknownPath & "\" & sDate & "\" & sFileName)
                    GoTo END_PROC
                End If


            End If
        Next
        If iRows = 0 Then
            Call MsgOut(lblMsg, "ERR", "何も選択されていません。")
            GoTo END_PROC
        End If

        bRtnCode = True
        Call MsgOut(lblMsg, "INFO", "割当解除が完了しました。")

END_PROC:
        'カーソルを元に戻す
        Me.Cursor = Cursors.Default

        Return bRtnCode
    End Function
    ''' <summary>
    ''' 未登録データから指定されたデータを削除する関数
    ''' </summary>
    ''' <param name="sUnknownPath">未登録データパス</param>
    ''' <param name="sDir">指定フォルダー</param>
    ''' <param name="sName">指定ファイル</param>
    ''' <param name="sErrMsg">[OUT] エラーメッセージ</param>
    ''' <returns>成功／失敗</returns>
    ''' <remarks></remarks>
    Private Function DeleteCsvDataUnknown(ByVal sUnknownPath As String, _
                                         ByVal sDir As String, _
                                         ByVal sName As String, _
                                         ByRef sErrMsg As String) As Boolean

        Dim objIO As New clsFileIO
        Dim sCsvFile(-1) As String
        Dim sDeletedFile As String
        Dim bRtnCode As Boolean
        Dim sCsvDir As String

        ' The result starts False. If the file does not exist, the method returns False and leaves
        ' sErrMsg unchanged.
        bRtnCode = False

        '--- ファイル削除
        sDeletedFile = sUnknownPath & "\" & sDir & "\" & sName
        If objIO.pfCheckFile(sDeletedFile) Then
            If objIO.pfDeleteFile(sDeletedFile) Then
                sCsvDir = sUnknownPath & "\" & sDir
                ' After the delete, the date folder is listed again. When no matching file is
                ' left, the folder is removed so an empty date folder no longer appears in the
                ' assign list.
                If objIO.pfGetFiles(sCsvDir, P_CSV_SERCHPTN, sCsvFile) Then
                    If sCsvFile.Length < 1 Then
                        If objIO.pfDeleteDir(sCsvDir) = False Then
                            sErrMsg = "未登録データのフォルダ削除に失敗しました。 >" & sCsvDir
                            GoTo END_PROC
                        End If
                    End If
                Else
                    sErrMsg = "未登録データのフォルダ無ファイルの取得に失敗しました。 >" & sCsvDir
                    GoTo END_PROC
                End If

                ' Success also covers the case where the folder still holds other files and is
                ' kept.
                bRtnCode = True
            Else
                sErrMsg = "未登録データの削除に失敗しました。 >" & sDeletedFile
            End If
        End If
END_PROC:

        Return bRtnCode
    End Function
    ''' <summary>
    ''' データ保存フォルダーから 未登録データフォルダへ指定されたデータを移動する関数
    ''' </summary>
    ''' <param name="sCsvPath">csvデータフォルダー</param>
    ''' <param name="sUnknownPath">未登録データフォルダー</param>
    ''' <param name="sDate">測定データ</param>
    ''' <param name="sFileName">ファイル名</param>
    ''' <param name="sErrMsg">[OUT]エラーメッセージ</param>
    ''' <returns>成功／失敗</returns>
    ''' <remarks></remarks>
    Private Function CopyCsvToUnknown(ByVal sCsvPath As String, _
                                     ByVal sUnknownPath As String, _
                                     ByVal sDate As String, _
                                     ByVal sFileName As String, _
                                     ByRef sErrMsg As String) As Boolean
        Dim objSql As New clsSqlmdl
        Dim objIO As New clsFileIO
        Dim sCsvFile(-1) As String
        Dim bRtnCode As Boolean
        Dim sCopyOrg As String
        Dim sCopyDesc As String
        Dim sUnknownDir As String

        bRtnCode = False

        '--- ファイルコピー
        sCopyOrg = sCsvPath & sDate & "\" & sFileName
        ' The target keeps the same date folder and file name under UNKNOWN, so DispWariateIchiran
        ' can list the file again.
        sCopyDesc = sUnknownPath & "\" & sDate & "\" & sFileName
        If objIO.pfCheckFile(sCopyOrg) Then
            sUnknownDir = sUnknownPath & "\" & sDate
            ' A missing date folder is created first. Both branches copy with overwrite set to
            ' True, so an older copy already in UNKNOWN is replaced.
            If objIO.pfCheckDir(sUnknownDir) = False Then
                If objIO.pfMakeDir(sUnknownDir) = False Then
                    sErrMsg = "フォルダーの作成に失敗しました。 >" & sUnknownPath & "\" & sDate
                Else
                    If objIO.pfCopyFile(sCopyOrg, sCopyDesc, True) Then
                        bRtnCode = True
                    Else
                        sErrMsg = "未登録データへのファイルのコピーに失敗しました。 >" & sCopyOrg
                    End If
                End If
            Else
                If objIO.pfCopyFile(sCopyOrg, sCopyDesc, True) Then
                    bRtnCode = True
                Else
                    sErrMsg = "未登録データへのファイルのコピーに失敗しました。 >" & sCopyOrg
                End If
            End If

        Else
            ' A missing source file jumps past the record delete, so nothing is changed.
            sErrMsg = "保存データが存在しません。 >" & sFileName
            GoTo END_PROC
        End If

        '--- 計測管理のデータ変更
        ' The record is deleted only once the copy is in the unassigned folder, so a failed copy
        ' leaves the measurement assigned.
        If bRtnCode AndAlso objSql.DeleteKeisokuKanri(Me.txtKNo.Text, sDate, sFileName) = False Then
            sErrMsg = "計測管理の削除に失敗しました。 >" & txtKNo.Text & "," & sDate & "," & sFileName
            bRtnCode = False
        End If

END_PROC:
        '--- インスタンス開放
        objSql = Nothing

        Return bRtnCode
    End Function
    ''' <summary>
    ''' メッセージ
    ''' </summary>
    ''' <param name="objMsg">メッセージラベル</param>
    ''' <param name="sMode"></param>
    ''' <param name="sMsg">メッセージ</param>
    ''' <remarks></remarks>
    Private Sub MsgOut(ByVal objMsg As Label, _
                       ByVal sMode As String, _
                       ByVal sMsg As String)
        ' "ERR" shows red, "INFO" blue and any other mode black. The text is always replaced, so
        ' an empty message clears the label.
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
End Class
