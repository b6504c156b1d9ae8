''' <summary>
''' A form that lists measurement CSV files from a chosen drive and copies the checked ones into
''' local storage. Loading the form sets up the grid, and the drive button fills txtInputPas. The
''' list button then scans the eight-character folders under that path and adds one grid row per
''' matching file. The import button walks the checked rows and calls SaveCsvData, then
''' SaveCsvDataUnknown, for each one. The path text and grid columns 1–3 (the checkbox, the hidden
''' folder name and the hidden file name) carry state from listing to import, so the list must be
''' filled before importing.
''' </summary>
Public Class frmInputCSV

    Private Sub frmInputCSV_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初期表示設定

        'パスセット
        txtInputPas.Text = ""
        txtInputPas.BackColor = Color.White
        ' The box is disabled, so only the drive dialog can set it; its text is the prefix for
        ' every scan and copy path.
        txtInputPas.Enabled = False

        '----------------------------------------------------
        ' データグリッドビュー設定（列数・行数・スクロール他)
        '----------------------------------------------------
        With GridIchiran
            Dim objGrid As DataGridViewColumn
            ' Turning off sorting keeps rows in the newest-first order that btnDisp builds, so the
            ' running number in column 0 matches the row position.
            For Each objGrid In .Columns
                objGrid.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            ' ヘッダー文字位置
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


            .AllowUserToAddRows = False                             '行追加無
            .RowHeadersVisible = False                              '行ヘッダー非表示
            .MultiSelect = False                                    '同時複数不可
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect '行全体選択
            .AllowUserToResizeColumns = False                       '列幅変更不可
            .AllowUserToResizeRows = False                          '行高さ変更不可


            ' RO／RW設定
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
        End With

        '操作方法表示
        MsgOut(lblMsg, "INFO", "「ドライブ選択」 後、「一覧表示」 をクリックして下さい。")

    End Sub

    Private Sub btnDriveSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDriveSel.Click
        'ドライブ選択

        Dim cFile As New clsFileIO
        Dim getDrive As String = ""
        Dim newfrm As New dlgDrive

        ' メッセージクリア
        MsgOut(lblMsg, "INFO", "")

        'ドライブ選択
        newfrm.ShowDialog()
        ' The drive is read before DialogResult is checked. On any result other than OK,
        ' txtInputPas is left as it was.
        getDrive = newfrm.pSetDrive

        If newfrm.DialogResult = Windows.Forms.DialogResult.OK Then

            If getDrive.Trim <> "" Then
                txtInputPas.Text = getDrive & P_CSV_DIR
            Else
                MsgOut(lblMsg, "ERR", "ドライブ未選択")
                newfrm.Dispose()
                Exit Sub
            End If

        End If
        newfrm.Dispose()


        'ルート有無チェック
        If cFile.pfCheckDir(txtInputPas.Text) = False Then
            MsgOut(lblMsg, "ERR", "選択ドライブ不正")
            Exit Sub
        End If

        newfrm = Nothing

        cFile = Nothing

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        '終了対応

        Me.Close()
        Me.Dispose()

    End Sub

    Private Sub btnDisp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisp.Click
        'CSV一覧表示

        Dim cFile As New clsFileIO
        Dim cDef As New clsDefine
        Dim sTempDirs() As String = {""}  '測定日リスト
        Dim sTempSubDirs As String  '測定データリスト（ファイルパス）
        Dim sTempFiles() As String = {""}  '測定データリスト（ファイル名）
        Dim sTempFile() As String = {""}
        Dim sTempFileKind As String
        Dim iTempCounter As Integer
        Dim i, j, k, ikind As Integer
        Dim sCol As DataGridViewRow


        ' メッセージクリア
        MsgOut(lblMsg, "INFO", "")

        Me.Cursor = Cursors.WaitCursor

        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle

        'パスチェック
        If txtInputPas.Text.Trim = "" Then
            Me.Cursor = Cursors.Default
            MessageBox.Show("測定データ所在 未設定")
            Exit Sub
        End If

        ' グリッドビュー　クリア
        GridIchiran.Rows.Clear()


        '日付ディレクトリリスト取得
        If cFile.pfGetDirs(txtInputPas.Text, P_CSV_DIRPTN, sTempDirs) = True Then

            For i = 0 To sTempDirs.Length - 1
                sTempDirs(i) = sTempDirs(i).Substring(txtInputPas.Text.Length, 8)
            Next

            ' Because every name has a fixed width of eight characters, sorting and then reversing
            ' gives descending order, so the highest folder name is listed first.
            Array.Sort(sTempDirs)
            Array.Reverse(sTempDirs)
            ' The counter is not reset per folder, so row numbers run across all folders.
            iTempCounter = 0

            For j = 0 To sTempDirs.Length - 1
                sTempSubDirs = txtInputPas.Text & sTempDirs(j) & "\"


                If cFile.pfGetFiles(sTempSubDirs, P_CSV_SERCHPTN, sTempFiles) = True Then
                    ' ikind is reset for each folder, but sTempFile keeps its old entries. ReDim
                    ' Preserve resizes it as entries are added, and the loops below stop at ikind,
                    ' so leftover entries are ignored.
                    ikind = 0

                    For i = 0 To sTempFiles.Length - 1
                        ' Only entries exactly P_CSV_LENGTH characters longer than the folder path
                        ' are kept; names of any other length are skipped.
                        If sTempFiles(i).Length = sTempSubDirs.Length + P_CSV_LENGTH Then
                            ReDim Preserve sTempFile(ikind)
                            sTempFile(ikind) = sTempFiles(i)
                            ikind = ikind + 1
                        End If
                    Next

                    For i = 0 To ikind - 1
                        ' Removes the folder prefix, leaving only the bare file name of length
                        ' P_CSV_LENGTH.
                        sTempFile(i) = sTempFile(i).Substring(sTempSubDirs.Length, P_CSV_LENGTH)
                    Next


                    'CSVファイル処理
                    For i = 0 To ikind - 1
                        sCol = New DataGridViewRow
                        sCol.CreateCells(GridIchiran)

                        With sCol
                            iTempCounter = iTempCounter + 1

                            .Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                            .Cells(0).Value = iTempCounter

                            .Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            .Cells(1).Value = False

                            .Cells(2).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .Cells(2).Value = sTempDirs(j)

                            .Cells(3).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            .Cells(3).Value = sTempFile(i)

                            .Cells(4).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            ' The eight-character folder name is split 4/2/2 with slashes. For
                            ' example, "12345678" is shown as "1234/56/78".
                            .Cells(4).Value = sTempDirs(j).Substring(0, 4) & "/" & sTempDirs(j).Substring(4, 2) & "/" & sTempDirs(j).Substring(6, 2)

                            .Cells(5).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            ' The first four characters of the file name are shown as two pairs
                            ' separated by a colon, such as "0930" becoming "09:30".
                            .Cells(5).Value = sTempFile(i).Substring(0, 2) & ":" & sTempFile(i).Substring(2, 2)


                            ' The kind code is the two characters starting eight from the end. For
                            ' a 20-character name, these are the characters at indexes 12 and 13.
                            sTempFileKind = sTempFile(i).Substring(sTempFile(i).Length - 8, 2)

                            .Cells(6).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                            ' P_CsvKind and P_CsvKindName are parallel arrays. An unknown code
                            ' gives -1 and leaves the cell blank.
                            k = Array.IndexOf(cDef.P_CsvKind, sTempFileKind)
                            If k >= 0 Then
                                .Cells(6).Value = cDef.P_CsvKindName(k)
                            Else
                                .Cells(6).Value = ""
                            End If

                            .Cells(7).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                            ' Characters at positions 6 and 7 of the file name fill the last
                            ' column.
                            .Cells(7).Value = sTempFile(i).Substring(6, 2)


                        End With

                        GridIchiran.Rows.Add(sCol)

                    Next
                End If

            Next

            ' 一番上へ
            If iTempCounter > 0 Then
                ' Only scrolls when at least one row was added, so an empty grid is never given a
                ' scroll index.
                GridIchiran.FirstDisplayedScrollingRowIndex = 0
            End If

            GridIchiran.Visible = True
        End If

        '操作方法表示
        MsgOut(lblMsg, "INFO", "「測定データ一覧」・「選択」 をチェックし、「測定データ取込」 をクリックして下さい。")

        cFile = Nothing
        cDef = Nothing

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub btnAllSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllSelect.Click
        '全て選択クリック対応

        Dim i As Integer

        For i = 0 To GridIchiran.RowCount - 1
            ' Sets only the checkbox column; the import reads this same column 1.
            GridIchiran(1, i).Value = True
        Next

    End Sub

    Private Sub btnAllKaijyo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllKaijyo.Click
        '選択解除クリック対応

        Dim i As Integer

        For i = 0 To GridIchiran.RowCount - 1
            GridIchiran(1, i).Value = False
        Next

    End Sub

    Private Sub btnInputCSV_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInputCSV.Click
        'CSV取込

        Dim sInPath As String
        Dim sOutPath As String
        Dim sName As String
        Dim sDir As String
        Dim sUnknownOutpath As String
        Dim i As Integer


        ' メッセージクリア
        MsgOut(lblMsg, "INFO", "")

        If txtInputPas.Text.Trim = "" Then
            MsgOut(lblMsg, "ERR", "ドライブが未設定です。")
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        For i = 0 To GridIchiran.RowCount - 1
            ' Rows filled by btnDisp start as False, so only rows checked by the user or by
            ' btnAllSelect are copied.
            If GridIchiran(1, i).Value = True Then
                sInPath = txtInputPas.Text & GridIchiran(2, i).Value & "\"
                sOutPath = Application.StartupPath & "\..\" & P_CSV_SAVE_DIR & GridIchiran(2, i).Value & "\"
                sUnknownOutpath = Application.StartupPath & "\..\" & P_CSV_UNKNOWN_DIR & "\" & GridIchiran(2, i).Value & "\"


                sDir = GridIchiran(2, i).Value
                sName = GridIchiran(3, i).Value

                '未登録データ
                If SaveCsvData(sInPath, sOutPath, sName) = False Then
                    MsgOut(lblMsg, "ERR", "データ取込エラー : " & sInPath & sName)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

                '未同定データ
                If SaveCsvDataUnknown(sInPath, sUnknownOutpath, sDir, sName) = False Then
                    MsgOut(lblMsg, "ERR", "データ取込エラー : " & sInPath & sName)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If

            End If

        Next

        ' After a full pass, nothing in this form enables the button again, so another import
        ' needs the form to be reopened.
        btnInputCSV.Enabled = False

        MsgOut(lblMsg, "INFO", "データの取込が完了しました。")

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Returns True when the target file already exists, which leaves it untouched, or when the
    ''' copy succeeds. If the missing folder cannot be created, bResult stays False.
    ''' </summary>
    Private Function SaveCsvData(ByVal sInPath As String, ByVal sOutPath As String, ByVal sName As String) As Boolean

        'CVS格納（未登録）

        Dim cFile As New clsFileIO
        Dim bResult As Boolean = False
        Dim sInPathFile As String
        Dim sOutPathFile As String

        sInPathFile = sInPath & sName
        sOutPathFile = sOutPath & sName

        '格納済みチェック
        If cFile.pfCheckFile(sOutPathFile) = False Then

            'フォルダ有無チェック
            If cFile.pfCheckDir(sOutPath) = False Then

                If cFile.pfMakeDir(sOutPath) = True Then
                    If cFile.pfCopyFile(sInPathFile, sOutPathFile, False) = True Then
                        bResult = True
                    Else
                        Return False
                    End If
                End If

            Else

                If cFile.pfCopyFile(sInPathFile, sOutPathFile, False) = True Then
                    bResult = True
                End If

            End If

        Else
            bResult = True
        End If

        cFile = Nothing

        SaveCsvData = bResult

    End Function

    ''' <summary>
    ''' Returns True without copying when chkTourokuSumi reports that this folder and file name pair
    ''' is already registered. Otherwise it copies into the unknown folder using the same existence,
    ''' folder and copy rules as SaveCsvData.
    ''' </summary>
    Private Function SaveCsvDataUnknown(ByVal sInPath As String, ByVal sUnknownPath As String, ByVal sDir As String, ByVal sName As String) As Boolean
        'CSV（未同定）格納


        Dim cSQL As New clsSqlmdl
        Dim cFile As New clsFileIO
        Dim bResult As Boolean = False
        Dim sInPathFile As String
        Dim sOutPathFile As String

        sInPathFile = sInPath & sName
        sOutPathFile = sUnknownPath & sName

        '同定済み（登録）処理済みチェック(DB検索)
        If cSQL.chkTourokuSumi(sDir, sName) = True Then

            bResult = True
            cSQL = Nothing
            Return bResult
        End If
        cSQL = Nothing

        '未同定データを格納

        '格納済みチェック
        If cFile.pfCheckFile(sOutPathFile) = False Then

            'フォルダ有無チェック
            If cFile.pfCheckDir(sUnknownPath) = False Then

                If cFile.pfMakeDir(sUnknownPath) = True Then
                    If cFile.pfCopyFile(sInPathFile, sOutPathFile, False) = True Then
                        bResult = True
                    Else
                        Return False
                    End If
                End If

            Else

                If cFile.pfCopyFile(sInPathFile, sOutPathFile, False) = True Then
                    bResult = True
                End If

            End If

        Else
            bResult = True
        End If

        cFile = Nothing

        Return bResult

    End Function

    ''' <summary>
    ''' "ERR" shows red text and "INFO" shows blue; any other mode shows black. Callers pass an
    ''' empty message with "INFO" to clear the label.
    ''' </summary>
    Private Sub MsgOut(ByVal objMsg As Label, ByVal sMode As String, ByVal sMsg As String)
        'メッセージ出力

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
