' Lets an operator pick a customer, list that customer's measurement records in a grid, tick rows,
' choose a target drive and copy the matching CSV files from the application's CSV folder onto
' that drive. The buttons are meant to be used in order: the customer lookup fills txtKNo, the
' list button fills GridIchiran from it, the drive button fills txtCardPas, and the write button
' reads both the grid and txtCardPas. Hidden grid columns 2 and 3 carry the measurement number and
' date-time string that later become the source folder and file name. Every step reports through
' MsgOut into lblMsg, whose text tells the operator which button comes next.
Imports System
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.String

Imports System.Data.SqlClient
Imports System.Windows.Forms

Public Class frmOutPutCsv

    Private Sub frmOutPutCsv_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '画面クリア
        Me.txtCardPas.Text = ""
        Me.txtCardPas.BackColor = Color.White
        ' The three text boxes are disabled, so they can only be filled by the customer and drive
        ' dialogs, not by typing.
        Me.txtCardPas.Enabled = False
        Me.txtKNo.Text = ""
        Me.txtKNo.Enabled = False
        Me.txtKNo.BackColor = Color.White
        Me.txtName.Text = ""
        Me.txtName.Enabled = False
        Me.txtName.BackColor = Color.White
        '
        '１）列のSortModeプロパティをNotSortableに設定してください。
        '２）ヘッダーのAlignmentを設定してください。
        '
        Dim Col As DataGridViewColumn
        With GridIchiran
            ' Column layout used by the rest of the form: 0 row counter, 1 the only editable
            ' (tick) column, 2 and 3 hidden raw values, 4 to 6 formatted date, time and kind.
            For Each Col In .Columns
                Col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
            .AllowUserToAddRows = False     '新規行追加不可
            .RowHeadersVisible = False      '左端の見出し列を表示しない
            .MultiSelect = False              '複数選択不可
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect    '行選択
            .AllowUserToResizeColumns = False   '列サイズ変更不可
            .AllowUserToResizeRows = False      '行サイズ変更不可
            .Columns(0).ReadOnly = True
            .Columns(1).ReadOnly = False
            .Columns(2).ReadOnly = True
            .Columns(2).Visible = False
            .Columns(3).ReadOnly = True
            .Columns(3).Visible = False
            .Columns(4).ReadOnly = True
            .Columns(5).ReadOnly = True
            .Columns(6).ReadOnly = True
        End With

        ' ''初期メッセージ
        Call MsgOut(Me.lblMsg, "INFO", "「参照」 をクリック後、「一覧表示」 をクリックして下さい。")
    End Sub

    Private Sub btnKokyaku_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKokyaku.Click
        Dim sql As New clsSqlmdl            'ＳＱＬ関連
        Dim frmKokyaku As dlgKokyaku
        Dim KOKYAKU As clsDefine.KOKYAKU : KOKYAKU = Nothing

        frmKokyaku = New dlgKokyaku    '選択画面を開く
        ' Places the dialog at a fixed offset from this form's top-left corner.
        frmKokyaku.pbTop = Me.Top + 150
        frmKokyaku.pbLeft = Me.Left + 25
        frmKokyaku.ShowDialog()
        If frmKokyaku.DialogResult = Windows.Forms.DialogResult.OK Then
            ' The name and code are taken only on OK with a non-blank name, so a cancel keeps the
            ' previous customer.
            If frmKokyaku.sKokyakuName.Trim <> "" Then
                Me.txtName.Text = frmKokyaku.sKokyakuName
                Me.txtKNo.Text = frmKokyaku.sKokyakuCode
            End If
        End If

        frmKokyaku.Dispose()
        frmKokyaku = Nothing
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisp.Click
        Dim sql As New clsSqlmdl            'ＳＱＬ関連
        Dim Define As New clsDefine
        Dim iRowCnt As Integer

        '　画面内容をクリアする
        Dim KeisokuNo() As String = {""}
        Dim KeisokuDateTime() As String = {""}
        Dim GridRow As DataGridViewRow
        Dim iBunru As Integer
        Call Me.MsgOut(Me.lblMsg, "INFO", "")
        Me.Cursor = Cursors.WaitCursor
        ' The grid is cleared before validation, so a failed or empty lookup leaves it empty
        ' rather than showing the previous customer's rows.
        Me.GridIchiran.Rows.Clear()


        '計測管理を取得
        If Me.txtKNo.Text.Trim = "" Then
            Call Me.MsgOut(Me.lblMsg, "ERR", "顧客が選択されていません。")
            GoTo Exit_Sub
        Else
            Dim pCode As String = Me.txtKNo.Text
            ' GetKeisokuKanri fills the two ByRef arrays in parallel, one entry per record, and
            ' returns False on failure.
            If sql.GetKeisokuKanri(pCode, KeisokuNo, KeisokuDateTime) = False Then
                Call Me.MsgOut(Me.lblMsg, "ERR", "計測管理の取得に失敗しました。 >" & pCode)
                GoTo Exit_Sub
            Else
                ' An empty first number is treated as no records, so the loop below never runs.
                If KeisokuNo(0).Length = 0 Then
                    Call Me.MsgOut(Me.lblMsg, "INFO", "計測管理のデータが存在しません。")
                    GoTo Exit_Sub
                End If
            End If
        End If

        '指定顧客の計測データを取得
        iRowCnt = 0
        For i = 0 To KeisokuNo.Length - 1
            GridRow = New DataGridViewRow
            GridRow.CreateCells(GridIchiran)
            With GridRow
                iRowCnt += 1
                .Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Cells(0).Value = iRowCnt
                .Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                .Cells(1).Value = False
                .Cells(2).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(2).Value = KeisokuNo(i)
                .Cells(3).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(3).Value = KeisokuDateTime(i)
                .Cells(4).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Needs at least eight characters, split 4/2/2 with slashes, e.g. "12345678"
                ' becomes "1234/56/78".
                .Cells(4).Value = KeisokuNo(i).Substring(0, 4) & "/" & KeisokuNo(i).Substring(4, 2) & "/" & KeisokuNo(i).Substring(6, 2)
                .Cells(5).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Uses the first four characters as hours and minutes, e.g. "0930" becomes
                ' "09:30".
                .Cells(5).Value = KeisokuDateTime(i).Substring(0, 2) & ":" & KeisokuDateTime(i).Substring(2, 2)
                'datatypeの文字列を取得する
                Dim sBunru As String = KeisokuDateTime(i).Substring(KeisokuDateTime(i).Length - 8, 2)
                .Cells(6).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' The kind code's index in P_CsvKind selects the display name at the same index in
                ' P_CsvKindName; an unknown code leaves the cell blank.
                iBunru = Array.IndexOf(Define.P_CsvKind, sBunru)
                If iBunru >= 0 Then
                    .Cells(6).Value = Define.P_CsvKindName(iBunru)
                Else
                    .Cells(6).Value = ""
                End If
            End With
            Me.GridIchiran.Rows.Add(GridRow)
        Next

        If iRowCnt > 0 Then
            Me.GridIchiran.FirstDisplayedScrollingRowIndex = 0
        End If
        Me.GridIchiran.Visible = True
        Call MsgOut(Me.lblMsg, "INFO", "「測定データ一覧」・「選択」 をチェックし、「ドライブ選択」 をクリックして下さい。")

' Every exit path, including validation failures, arrives here so the wait cursor is always
' restored.
Exit_Sub:
        sql = Nothing
        Define = Nothing
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnAllSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllSelect.Click
        Dim i As Integer
        ' Only changes the tick column; the write button reads these values later.
        For i = 0 To Me.GridIchiran.RowCount - 1
            Me.GridIchiran.Item(1, i).Value = True
        Next

    End Sub

    Private Sub btnAllKaijyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllKaijyo.Click
        Dim i As Integer
        For i = 0 To Me.GridIchiran.RowCount - 1
            Me.GridIchiran.Item(1, i).Value = False
        Next

    End Sub

    Private Sub btnDriveSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDriveSel.Click
        Dim Fio As New clsFileIO

        Dim frmDrive As dlgDrive
        Dim sDrive As String = ""

        frmDrive = New dlgDrive  'ドライブ選択画面 表示する
        frmDrive.ShowDialog()
        ' The drive is read before the result is checked; on cancel txtCardPas keeps its old
        ' value, which is still validated below.
        sDrive = frmDrive.pSetDrive
        If frmDrive.DialogResult = Windows.Forms.DialogResult.OK Then
            If sDrive.Trim <> "" Then
                Me.txtCardPas.Text = sDrive
            Else
                Call MsgOut(Me.lblMsg, "ERR", "ドライブ未選択")
                GoTo Exit_Sub
            End If
        End If
        ' Runs after both OK and cancel, so a cancel with a blank or stale path still reports an
        ' invalid drive.
        If Fio.pfCheckDir(Me.txtCardPas.Text) = False Then
            Call MsgOut(Me.lblMsg, "ERR", "選択ドライブ不正")
            GoTo Exit_Sub
        End If
        Call MsgOut(Me.lblMsg, "INFO", "「測定データ書込」 をクリックして下さい。")

Exit_Sub:
        frmDrive.Dispose()
        frmDrive = Nothing
        Fio = Nothing
    End Sub

    Private Sub btnOutputCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutputCSV.Click
        Dim sql As New clsSqlmdl            'ＳＱＬ関連
        Dim sDate As String
        Dim sFileName As String
        Dim sErrMsg As String = ""
        Dim iRow As Integer
        Dim sCsvPath As String
        Dim sSDCardPath As String
        Dim iCnt As Integer = 0

        sErrMsg = ""
        Me.Cursor = Cursors.WaitCursor

        Call Me.MsgOut(Me.lblMsg, "INFO", "")

        If Me.txtCardPas.Text.Trim = "" Then
            Call Me.MsgOut(Me.lblMsg, "ERR", "ドライブが未設定です。")
            GoTo Exit_Sub
        End If

        ' Source files are looked up relative to the executable, in a CSV folder beside its
        ' directory.
        sCsvPath = Application.StartupPath & "\..\CSV\"
        ' P_CSV_DIR is appended directly to the chosen drive text, so the result is the
        ' destination root for the copies.
        sSDCardPath = txtCardPas.Text & P_CSV_DIR
        For iRow = 0 To Me.GridIchiran.RowCount - 1
            ' The tick cell is compared as an object, so only a true value selects the row;
            ' unticked rows are skipped.
            If CObj(Me.GridIchiran.Item(1, iRow).Value) = True Then
                iCnt += 1
                ' The hidden measurement number from column 2 is used as the sub-folder name, and
                ' column 3 as the file name.
                sDate = CStr(Me.GridIchiran.Item(2, iRow).Value)
                sFileName = CStr(Me.GridIchiran.Item(3, iRow).Value)

                ' The loop stops at the first failed copy; files already copied for earlier rows
                ' stay on the drive.
                If Not Me.CopyCsvToSDCard(sCsvPath, sSDCardPath, sDate, sFileName, sErrMsg) Then
                    Call MsgOut(Me.lblMsg, "ERR", "ＳＤカードへの保存に失敗しました。" & sErrMsg & " >" & sCsvPath & "\" & sDate & "\" & sFileName)
                    GoTo Exit_Sub
                End If
            End If
        Next
        ' With no row ticked nothing was written, and the button stays enabled.
        If iCnt = 0 Then
            Call MsgOut(Me.lblMsg, "ERR", "何も選択されていません。")
            GoTo Exit_Sub
        End If
        ' Disabled after a successful write.
        Me.btnOutputCSV.Enabled = False
        MsgOut(lblMsg, "INFO", "測定データの書込が完了しました。")

Exit_Sub:
        Me.Cursor = Cursors.Default
    End Sub


    ''' <summary>
    ''' Copies one file from sCsvPath\sDate\sFileName to the same relative place under sSDCardPath,
    ''' creating the sDate folder on the target first if it is absent. Returns True only when the
    ''' copy succeeds; on failure sErrMsg receives a reason and the source path or name.
    ''' </summary>
    Private Function CopyCsvToSDCard(ByVal sCsvPath As String, ByVal sSDCardPath As String, _
                                    ByVal sDate As String, ByVal sFileName As String, _
                                    ByRef sErrMsg As String) As Boolean
        Dim fio As New clsFileIO         'ファイルアクセス関連
        Dim bRtn As Boolean = False
        Dim sFirstCsvFile As String
        Dim sFirstSDCardFile As String
        Dim sCopyFile() As String = {}

        sFirstCsvFile = sCsvPath & sDate & "\" & sFileName
        sFirstSDCardFile = sSDCardPath & sDate & "\" & sFileName
        ' A missing source file fails at once, before anything is created on the target.
        If fio.pfCheckFile(sFirstCsvFile) Then
            If Not fio.pfCheckDir(sSDCardPath & sDate) Then       'ドライブのあるフォルダーがあるか？
                If fio.pfMakeDir(sSDCardPath & sDate) Then       '無ければ作成する
                    If fio.pfCopyFile(sFirstCsvFile, sFirstSDCardFile, True) Then      '1)：コピー
                        bRtn = True
                    Else
                        sErrMsg = "ＳＤカード内へのファイルのコピーに失敗しました。 >" & sFirstCsvFile
                        GoTo Exit_Sub
                    End If
                Else
                    sErrMsg = "ＳＤカード内のフォルダーの作成に失敗しました。 >" & sSDCardPath & "\" & sDate
                    GoTo Exit_Sub
                End If
            Else
                If fio.pfCopyFile(sFirstCsvFile, sFirstSDCardFile, True) Then      '1)：コピー
                    bRtn = True
                Else
                    sErrMsg = "ＳＤカード内へのファイルのコピーに失敗しました。 >" & sFirstCsvFile
                    GoTo Exit_Sub
                End If
            End If
        Else
            sErrMsg = "保存データが存在しません。 >" & sFileName
            GoTo Exit_Sub
        End If

        'OK
        bRtn = True
Exit_Sub:
        ' bRtn is still False on every GoTo path, so any error returns False.
        CopyCsvToSDCard = bRtn
    End Function

    ''' <summary>
    ''' Sets the label colour by mode (red for ERR, blue for INFO, black for anything else) and
    ''' replaces its text; an empty message clears the label.
    ''' </summary>
    Private Sub MsgOut(ByVal objMsg As Label, ByVal sMode As String, ByVal sMsg As String)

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
