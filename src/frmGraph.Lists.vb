' Fills and drives the measurement lists and the detail grid of the graph form. DispKihonIchiran
' queries measurement records through clsSqlmdl and adds one row per record to GridKihon. A
' double-click there copies the row into tSelectKihon, reads the matching CSV file into csvKihon,
' writes detail row 0 of GridSyousai and redraws the graph. When the comparison check box is on
' and the base kind is P1 or P2, DispHikakuIchiran fills GridHikaku, and a double-click there does
' the same for tSelectHikaku, csvHikaku and detail row 1. Both detail rows are the two blank rows
' that GridStyleSyousai adds, so that setup has to run before any detail row is written or
' cleared.
Option Strict Off
Option Explicit On
Imports C1.Win.C1Chart
Imports System.Windows.Forms
Imports System.IO.StringReader
Imports System.IO.FileStream
Imports System.IO.BufferedStream
Imports System.IO.StreamReader
Imports System.DateTime

Partial Public Class frmGraph
    Inherits System.Windows.Forms.Form

    '==========================================================================
    '　機能：　詳細情報一覧のスタイル設定
    '　引数：　(In)  GridIchiran     ＤａｔａＧｒｉｄＶｉｅｗコントロール
    '　戻値：　なし
    '　備考：
    '==========================================================================
    Private Sub GridStyleSyousai(ByVal GridIchiran As DataGridView)
        Dim Col As Integer
        Dim Row As Integer
        Dim NewRow As DataGridViewRow

        '項目有効化
        With GridIchiran
            '項目有効化　＆　カレント項目強制選択時にエラーになるのを防ぐ
            'ReadOnly = True にしないと上下キー（カーソル）選択でカレント項目移動可能となる
            'Selectable = False にしないといタブキーでカレント項目移動可能となる
            For Each gc As DataGridViewColumn In .Columns
                ' Sorting is turned off on every column, so rows stay in the order they were added
                ' and the code can keep addressing them by position.
                gc.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' With no new-row placeholder, Rows.Count equals the number of rows the code added.
            .AllowUserToAddRows = False
            .RowHeadersVisible = False
            ' Only one whole row can be selected at a time.
            .MultiSelect = False
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            .AllowUserToResizeColumns = True
            .AllowUserToResizeRows = False

            ' Columns 0 to 15 are addressed by fixed index, so the grid must have at least 16
            ' columns, or the indexer throws.
            .Columns(0).ReadOnly = True
            .Columns(0).Visible = False
            ' Column 1 is the only column left editable, though it is hidden.
            .Columns(1).ReadOnly = False
            .Columns(1).Visible = False         'ファイル名
            .Columns(2).ReadOnly = True         '計測年月日
            .Columns(3).ReadOnly = True         '種別
            .Columns(4).ReadOnly = True         '顧客コード
            .Columns(5).ReadOnly = True         '顧客名
            .Columns(6).ReadOnly = True         'パネル型式
            .Columns(7).ReadOnly = True         'パネルコード
            .Columns(7).Visible = False         'パネルコード
            .Columns(8).ReadOnly = True         'パネルメーカー
            .Columns(8).Visible = False         'パネルメーカー
            .Columns(9).ReadOnly = True         '測定ID
            .Columns(10).ReadOnly = True        '流水名
            .Columns(11).ReadOnly = True        'タクトNO
            .Columns(11).Visible = False        'タクトNO
            .Columns(12).ReadOnly = True        '作業者
            .Columns(13).ReadOnly = True        '作業工程名
            .Columns(14).ReadOnly = True        '濃度
            .Columns(15).ReadOnly = True        'ゲル種

        End With

        '空白行追加
        For Row = 0 To 1
            ' Two blank rows are added to GridSyousai. Row 0 holds the base data and row 1 the
            ' comparison data, matching the indices that DispSyousaiData and clearSyousaiData use.
            NewRow = New DataGridViewRow
            NewRow.CreateCells(GridSyousai)
            For Col = 0 To GridSyousai.ColumnCount - 1
                NewRow.Cells(Col).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                ' Each cell starts as an empty string, the same value the clear routines write
                ' back.
                NewRow.Cells(Col).Value = ""
            Next
            GridSyousai.Rows.Add(NewRow)

        Next


    End Sub
    '******************************************************************************
    '機能      :測定データ一覧の表示
    '**
    '引数      :なし
    '**
    '備考      :
    '**          
    '******************************************************************************
    Private Sub DispKihonIchiran()

        Dim clsSQL As New clsSqlmdl
        Dim clsDef As New clsDefine
        Dim Row As Integer
        Dim Idx As Integer
        Dim KindIdx As Integer
        Dim NewRow As DataGridViewRow
        Dim UpStrName As String

        Dim sKeisokuDate As String
        Dim sFileName As String

        ' The one-element array is handed to GetKeisokuKanriSyousai to fill. If the first
        ' element's sCode is still Nothing after the call, the method treats the result as no
        ' data.
        Dim szKeisokuKanri(0) As clsDefine.KEISOKU


        MsgOut(lblMsg, "INFO", "")

        ' The wait cursor is restored at the exit label, which both the normal path and every
        ' early GoTo below reach.
        Me.Cursor = Cursors.WaitCursor

        '<グラフを消す>
        InitGraf()

        '<詳細情報を消す>
        txtKihonData.Text = ""
        ' Both detail rows and both selections are cleared before the requery, so no earlier
        ' choice survives a new search. An empty sSyubetu marks a selection as unset.
        clearSyousaiData(GridSyousai, 0)
        tSelectKihon.sSyubetu = ""

        txtHikakuData.Text = ""             'クリア "データが選択されていません。",
        clearSyousaiData(GridSyousai, 1)
        tSelectHikaku.sSyubetu = ""

        ' Comparison candidates depend on the base selection, so they are dropped together with
        ' it.
        GridHikaku.Rows.Clear()


        sKeisokuDate = ""
        sFileName = ""
        ' A date text shaped yyyy/mm/dd is reduced to yyyymmdd by taking characters 0-3, 5-6 and
        ' 8-9. The text needs at least ten characters, or Substring throws.
        If txtKokyakuCode.Text <> "" Then sKeisokuDate = txtKokyakuCode.Text
        If txtKeisokubi.Text <> "" Then sFileName = txtKeisokubi.Text.Substring(0, 4) & txtKeisokubi.Text.Substring(5, 2) & txtKeisokubi.Text.Substring(8, 2)

        ' The list is emptied before the query, so a failed or empty query leaves it blank.
        GridKihon.Rows.Clear()

        '測定日 顧客コード
        sKeisokuDate = txtKokyakuCode.Text
        '測定管理のデータを取得

        If clsSQL.GetKeisokuKanriSyousai(sKeisokuDate, sFileName, szKeisokuKanri) Then

            ' An empty array or an unfilled first element both count as "no data" and end with an
            ' information message, not an error.
            If szKeisokuKanri.Length = 0 Then
                MsgOut(lblMsg, "INFO", "測定管理のデータが存在しません。")
                GoTo DispKihonIchiran_EXIT
            End If

            If szKeisokuKanri(0).sCode Is Nothing Then
                MsgOut(lblMsg, "INFO", "測定管理のデータが存在しません。")
                GoTo DispKihonIchiran_EXIT
            End If

        Else
            ' A False return from the query is reported as an error and the list stays empty.
            MsgOut(lblMsg, "ERR", "測定管理の取得に失敗しました。 >" & sKeisokuDate)
            GoTo DispKihonIchiran_EXIT
        End If

        ' Idx counts the rows added and doubles as the 1-based number shown in column 0.
        Idx = 0
        For Row = 0 To szKeisokuKanri.Length - 1

            NewRow = New DataGridViewRow
            NewRow.CreateCells(GridKihon)

            With NewRow
                Idx = Idx + 1
                .Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Cells(0).Value = Idx

                .Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(1).Value = szKeisokuKanri(Row).sKanjiName
                .Cells(2).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Column 2 joins the date and time. For example, sKeisokubi "yyyymmdd" and a
                ' sFileName starting "hhmm" become "yyyy/mm/dd hh:mm". sKeisokubi needs at least
                ' eight characters and sFileName at least four.
                .Cells(2).Value = szKeisokuKanri(Row).sKeisokubi.Substring(0, 4) & "/" & szKeisokuKanri(Row).sKeisokubi.Substring(4, 2) & "/" & szKeisokuKanri(Row).sKeisokubi.Substring(6, 2) & " " & szKeisokuKanri(Row).sFileName.Substring(0, 2) & ":" & szKeisokuKanri(Row).sFileName.Substring(2, 2)

                UpStrName = szKeisokuKanri(Row).sSyubetu
                ' The kind code's position in P_CsvKind selects the display name at the same
                ' position in P_CsvKindName, so the two arrays must stay aligned. A code that is
                ' not found gives -1 and a blank cell.
                KindIdx = Array.IndexOf(clsDef.P_CsvKind, UpStrName)
                If KindIdx >= 0 Then
                    .Cells(3).Value = clsDef.P_CsvKindName(KindIdx)
                Else
                    .Cells(3).Value = ""
                End If

                ' Columns 4 to 9 hold the raw record values: code, date, file name, kind, type and
                ' maker. GridKihon_CellDoubleClick reads them back by these exact indices, so
                ' their order must not change on one side only.
                .Cells(4).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(4).Value = szKeisokuKanri(Row).sCode

                .Cells(5).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(5).Value = szKeisokuKanri(Row).sKeisokubi

                .Cells(6).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(6).Value = szKeisokuKanri(Row).sFileName

                .Cells(7).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(7).Value = szKeisokuKanri(Row).sSyubetu

                .Cells(8).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(8).Value = szKeisokuKanri(Row).sKatasiki

                .Cells(9).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(9).Value = szKeisokuKanri(Row).sPanelMaker

            End With
            GridKihon.Rows.Add(NewRow)

        Next

        ' The list is scrolled back to its first row once rows exist.
        If Idx > 0 Then
            GridKihon.FirstDisplayedScrollingRowIndex = 0
        End If

        GridKihon.Visible = True

' The exit label is reached both after a successful fill and from every early GoTo. It releases
' the helper objects and restores the cursor.
DispKihonIchiran_EXIT:

        clsSQL = Nothing
        clsDef = Nothing

        Me.Cursor = Cursors.Default

        Exit Sub


    End Sub


    '******************************************************************************
    '機能      :比較　測定データ一覧の表示
    '**
    '引数      :tKihon  基本データの選択情報
    '**
    '備考      :
    '**          
    '******************************************************************************
    Private Sub DispHikakuIchiran(ByVal tKihon As clsDefine.SENTAKU)


        Dim clsSQL As New clsSqlmdl
        Dim clsDef As New clsDefine
        Dim Row As Integer
        Dim Idx As Integer
        Dim KindIdx As Integer
        Dim NewRow As DataGridViewRow
        Dim sKeisokuDate As String = ""
        Dim sFileName As String = ""
        Dim UpStrName As String

        ' As in the base list, an unfilled first element after the query is treated as no data.
        Dim szKeisokuKanri(0) As clsDefine.KEISOKU

        MsgOut(lblMsg, "INFO", "")

        Me.Cursor = Cursors.WaitCursor

        ' The old candidates are removed first, so a failed query leaves the comparison list
        ' empty.
        GridHikaku.Rows.Clear()

        '測定日 顧客コード
        sKeisokuDate = txtKokyakuCode.Text

        '測定管理のデータを取得
        If clsSQL.GetKeisokuKanriHikaku(chkKokyaku, _
                                    tKihon, _
                                    szKeisokuKanri) Then

            ' An empty result ends with an information message and an empty list.
            If szKeisokuKanri.Length = 0 Then
                MsgOut(lblMsg, "INFO", "比較　測定管理のデータが存在しません。")
                GoTo DispHikakuIchiran_EXIT
            End If
            If szKeisokuKanri(0).sCode Is Nothing Then
                MsgOut(lblMsg, "INFO", "比較　測定管理のデータが存在しません。")
                GoTo DispHikakuIchiran_EXIT
            End If

        Else
            ' sKeisokuDate, taken from txtKokyakuCode, is used only in this error text. The query
            ' itself works from chkKokyaku and tKihon.
            MsgOut(lblMsg, "ERR", "比較　測定管理の取得に失敗しました。 >" & sKeisokuDate)
            GoTo DispHikakuIchiran_EXIT
        End If

        ' Rows are built exactly as in DispKihonIchiran, so both grids share one column layout.
        Idx = 0
        For Row = 0 To szKeisokuKanri.Length - 1

            NewRow = New DataGridViewRow
            NewRow.CreateCells(GridHikaku)

            With NewRow
                Idx = Idx + 1
                .Cells(0).Style.Alignment = DataGridViewContentAlignment.MiddleRight
                .Cells(0).Value = Idx

                .Cells(1).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(1).Value = szKeisokuKanri(Row).sKanjiName
                .Cells(2).Style.Alignment = DataGridViewContentAlignment.MiddleCenter
                ' Same date-time format as the base list: "yyyymmdd" plus "hhmm" becomes
                ' "yyyy/mm/dd hh:mm".
                .Cells(2).Value = szKeisokuKanri(Row).sKeisokubi.Substring(0, 4) & "/" & szKeisokuKanri(Row).sKeisokubi.Substring(4, 2) & "/" & szKeisokuKanri(Row).sKeisokubi.Substring(6, 2) & " " & szKeisokuKanri(Row).sFileName.Substring(0, 2) & ":" & szKeisokuKanri(Row).sFileName.Substring(2, 2)

                UpStrName = szKeisokuKanri(Row).sSyubetu
                ' Unknown kind codes give index -1 and leave column 3 blank.
                KindIdx = Array.IndexOf(clsDef.P_CsvKind, UpStrName)
                If KindIdx >= 0 Then
                    .Cells(3).Value = clsDef.P_CsvKindName(KindIdx)
                Else
                    .Cells(3).Value = ""
                End If
                ' GridHikaku_CellDoubleClick reads columns 4 to 9 back by index into
                ' tSelectHikaku.
                .Cells(4).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(4).Value = szKeisokuKanri(Row).sCode

                .Cells(5).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(5).Value = szKeisokuKanri(Row).sKeisokubi

                .Cells(6).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(6).Value = szKeisokuKanri(Row).sFileName

                .Cells(7).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(7).Value = szKeisokuKanri(Row).sSyubetu

                .Cells(8).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(8).Value = szKeisokuKanri(Row).sKatasiki

                .Cells(9).Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                .Cells(9).Value = szKeisokuKanri(Row).sPanelMaker

            End With
            GridHikaku.Rows.Add(NewRow)

        Next

        ' The comparison list is scrolled back to its first row once rows exist.
        If Idx > 0 Then
            GridHikaku.FirstDisplayedScrollingRowIndex = 0
        End If

        GridHikaku.Visible = True

' Both the normal path and every early GoTo end here, so the cursor is always reset.
DispHikakuIchiran_EXIT:

        clsSQL = Nothing
        clsDef = Nothing

        Me.Cursor = Cursors.Default

    End Sub

  
    '******************************************************************************
    '機能      :一覧表の操作
    '               一覧表を選択された時の処理
    '**
    '引数      :なし
    '**
    '備考      :
    '         
    '         ：基本情報が連続データのセンサーの場合はデータを分割する
    '*****************************************************************************
    Private Sub GridKihon_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridKihon.CellDoubleClick

        Dim sMark As String
        Dim sPath As String

        ' An empty message clears any earlier text in the message label.
        MsgOut(lblMsg, "INFO", "")

        ' The row comes from the current cell, not from e, so a double-click on the header acts on
        ' whichever row is current. An empty list has no current cell, and nothing is done.
        If GridKihon.CurrentCell Is Nothing Then Exit Sub
        Dim nRow As Integer = GridKihon.CurrentCell.RowIndex
        If nRow >= 0 Then
            ' The name column and the raw columns 4 to 9 are copied into tSelectKihon. The file
            ' path, the detail row and the graph are all built from this selection.
            tSelectKihon.sKokyakuName = GridKihon(1, nRow).Value
            tSelectKihon.sKokyakuCode = GridKihon(4, nRow).Value
            tSelectKihon.sKeisokubi = GridKihon(5, nRow).Value
            tSelectKihon.sFileName = GridKihon(6, nRow).Value
            tSelectKihon.sSyubetu = GridKihon(7, nRow).Value
            tSelectKihon.sKatasiki = GridKihon(8, nRow).Value
            tSelectKihon.sPanelMaker = GridKihon(9, nRow).Value

            '選択状態を表示する反転
            GridKihon.Rows(nRow).Selected = True
            ' The summary text joins the name, the date-time and the kind name with ", ".
            txtKihonData.Text = GridKihon(1, nRow).Value & ", " & GridKihon(2, nRow).Value & ", " & GridKihon(3, nRow).Value

        Else
            txtKihonData.Text = ""  '未選択
        End If

        'ＯＮの状態の時に基本データを変えた時にクリアしておく
        GridHikaku.Rows.Clear()
        ' A new base choice invalidates any comparison choice. The candidate list is refilled only
        ' when the comparison box is checked and the base kind is P1 or P2; every other kind
        ' leaves it empty.
        txtHikakuData.Text = ""             'クリア "データが選択されていません。",
        tSelectHikaku.sSyubetu = ""
        If chkHikaku.Checked = True AndAlso (tSelectKihon.sSyubetu = "P1" Or tSelectKihon.sSyubetu = "P2") Then
            Call DispHikakuIchiran(tSelectKihon)
        End If

        ' csvKihon is reset to one-element placeholder arrays with an empty sDtType, so a failed
        ' read cannot leave the previous file's data behind.
        csvKihon.sDtType = ""
        csvKihon.Header1 = New String() {""}
        csvKihon.Header2 = New String() {""}
        csvKihon.Header3 = New String() {""}
        csvKihon.Header4 = New String() {""}
        csvKihon.Header5 = New String() {""}
        csvKihon.Header6 = New String() {""}
        ReDim csvKihon.tData(0)
        ReDim csvKihon.tData(0).fData(0)
        csvKihon.tData(0).fData(0) = 0
        '----------------------------------------------------------------------------------------------------------
        '<ファイルパスの生成>
        '---------------------------------------------------------------------------------------------------------
        sMark = tSelectKihon.sSyubetu
        ' The file is looked up as StartupPath\..\CSV\<sKeisokubi>\<sFileName>. That is a CSV
        ' folder beside the executable's folder, with one subfolder per measurement date.
        sPath = Application.StartupPath & "\..\CSV\" & tSelectKihon.sKeisokubi & "\" & tSelectKihon.sFileName
        '---------------------------------------------------------------------------------------------------------
        '<CSVファイルの読込み>
        '---------------------------------------------------------------------------------------------------------
        If clsFIO.pfReadCsv(sMark, sPath, csvKihon) Then

            '連続データ表示関連の制御
            Call RenzokuDispControl(False)

            ' 対象パネルメーカーのセンサー 
            If tSelectKihon.sSyubetu = "VA" Or tSelectKihon.sSyubetu = "VV" Or tSelectKihon.sSyubetu = "AA" Then

                ' For VA, VV and AA the file holds continuous data. The day counters are zeroed
                ' and BunkatuKihonData splits csvKihon into pcsvKihonDay. Day pCURDAY, the first
                ' one, is then copied back into csvKihon, so only one day is shown at a time. If
                ' the split fails, the continuous-data controls stay off and csvKihon keeps the
                ' whole file.
                pMAXDAY = 0
                pCURDAY = 0
                '連続データの分割
                If BunkatuKihonData(csvKihon, pcsvKihonDay) = True Then

                    '0番目のデータをコピー
                    copyKihonData(pcsvKihonDay(pCURDAY), csvKihon)

                    '連続データ表示関連の制御
                    Call RenzokuDispControl(True)
                Else

                    '連続データ表示関連の制御
                    Call RenzokuDispControl(False)

                End If

            End If


            '--------------------------------------------------------------------------------------------------------
            '<詳細データ表示>
            '--------------------------------------------------------------------------------------------------------
            Call DispSyousaiData("KIHON", tSelectKihon, csvKihon)
        Else
            ' On a failed read the handler returns before the availability display and the graph
            ' redraw, so neither is refreshed.
            csvKihon.sDtType = ""
            MsgOut(lblMsg, "ERR", "測定データの読込に失敗しました。 >" & tSelectKihon.sKeisokubi & "/" & tSelectKihon.sFileName)
            Exit Sub
        End If

        '有無の表示
        Call setGraphCheckKihon()

        'グラフ表示
        btnGraphDisp_Click(sender, e)

    End Sub


    '******************************************************************************
    '機能      :一覧表（「比較　測定日」）の操作
    '               一覧表を選択された時の処理
    '**
    '引数      :なし
    '**
    '備考      :
    '         
    '         ：データ内容のかけらを見せる
    '*****************************************************************************
    Private Sub GridHikaku_CellDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridHikaku.CellDoubleClick

        Dim sMark As String
        Dim sPath As String
        Dim nRow As Integer

        ' Like the base handler, the row comes from the current cell, and an empty list does
        ' nothing.
        If GridHikaku.CurrentCell Is Nothing Then Exit Sub
        nRow = GridHikaku.CurrentCell.RowIndex
        If nRow >= 0 Then
            ' The name column and the raw columns 4 to 9 become tSelectHikaku, which later steps
            ' use to build the comparison file path and detail row 1.
            tSelectHikaku.sKokyakuName = GridHikaku(1, nRow).Value
            tSelectHikaku.sKokyakuCode = GridHikaku(4, nRow).Value
            tSelectHikaku.sKeisokubi = GridHikaku(5, nRow).Value
            tSelectHikaku.sFileName = GridHikaku(6, nRow).Value
            tSelectHikaku.sSyubetu = GridHikaku(7, nRow).Value
            tSelectHikaku.sKatasiki = GridHikaku(8, nRow).Value
            tSelectHikaku.sPanelMaker = GridHikaku(9, nRow).Value


            '選択状態を表示する反転
            GridHikaku.Rows(nRow).Selected = True
            ' The summary text uses the same name, date-time and kind format as the base selection
            ' text.
            txtHikakuData.Text = GridHikaku(1, nRow).Value & ", " & GridHikaku(2, nRow).Value & ", " & GridHikaku(3, nRow).Value

        Else
            txtHikakuData.Text = ""
        End If

        csvHikaku.sDtType = ""              '未計測時のデータ有無チェック用
        ' The placeholder arrays discard the previous comparison file, so a failed read leaves no
        ' stale data behind.
        csvHikaku.Header1 = New String() {""}
        csvHikaku.Header2 = New String() {""}
        csvHikaku.Header3 = New String() {""}
        csvHikaku.Header4 = New String() {""}
        csvHikaku.Header5 = New String() {""}
        csvHikaku.Header6 = New String() {""}
        ReDim csvHikaku.tData(0)
        ReDim csvHikaku.tData(0).fData(0)
        csvHikaku.tData(0).fData(0) = 0

        '----------------------------------------------------------------------------------------------------------
        '<ファイルパスの生成>
        '---------------------------------------------------------------------------------------------------------
        sMark = tSelectHikaku.sSyubetu
        sPath = Application.StartupPath & "\..\CSV\" & tSelectHikaku.sKeisokubi & "\" & tSelectHikaku.sFileName
        '---------------------------------------------------------------------------------------------------------
        '<CSVファイルの読込み>
        '---------------------------------------------------------------------------------------------------------
        If clsFIO.pfReadCsv(sMark, sPath, csvHikaku) Then

            '--------------------------------------------------------------------------------------------------------
            '<詳細データ表示>
            '--------------------------------------------------------------------------------------------------------
            Call DispSyousaiData("HIKAKU", tSelectHikaku, csvHikaku)

        Else
            ' Unlike the base handler, a failed read still falls through to the graph redraw
            ' below.
            csvHikaku.sDtType = ""
            MsgOut(lblMsg, "ERR", "比較　測定データの読込に失敗しました。 >" & tSelectHikaku.sKeisokubi & "/" & tSelectHikaku.sFileName)
        End If


        'グラフ表示
        btnGraphDisp_Click(sender, e)

    End Sub


    '******************************************************************************
    '機能      :詳細情報の表示
    '**
    '引数      :sMode   "KIHON"：基本　"HIKAKU"：比較
    '**         SelData 選択された情報
    '**         CsvData 読込んだCSVデータ
    '備考      :
    '**          
    '******************************************************************************
    Private Sub DispSyousaiData(ByVal sMode As String, ByVal SelData As clsDefine.SENTAKU, ByVal CsvData As clsDefine.CsvData)

        Dim clsSQL As New clsSqlmdl
        Dim Col As Integer
        Dim Idx As Integer
        Dim KindIdx As Integer
        Dim UpStrName As String
        Dim sCode As String
        Dim sGel As String

        '-------------------------------------------------------------------
        '<クリア>
        '-------------------------------------------------------------------
        Select Case sMode
            ' "KIHON" clears every detail row, comparison included, and writes row 0. "HIKAKU"
            ' clears and writes only row 1. Any other sMode leaves Idx at 0 and writes row 0
            ' without clearing it.
            Case "KIHON"
                Idx = 0
                '情報クリア
                For Row As Integer = 0 To GridSyousai.Rows.Count - 1
                    For Col = 0 To GridSyousai.ColumnCount - 1
                        GridSyousai(Col, Row).Value = ""         'クリア
                    Next
                Next

            Case "HIKAKU"
                Idx = 1
                For Col = 0 To GridSyousai.ColumnCount - 1
                    GridSyousai(Col, Idx).Value = ""         'クリア
                Next

        End Select
        '-------------------------------------------------------------------
        '<設定ファイル＞項目＞CsvData>
        '-------------------------------------------------------------------
        GridSyousai(0, Idx).Value = SelData.sKokyakuName   '顧客名,流水名

        '計測日
        GridSyousai(1, Idx).Value = SelData.sKeisokubi.Substring(0, 4) & "/" & SelData.sKeisokubi.Substring(4, 2) & "/" & SelData.sKeisokubi.Substring(6, 2) & " " & SelData.sFileName.Substring(0, 2) & ":" & SelData.sFileName.Substring(2, 2)

        '種別
        UpStrName = SelData.sSyubetu
        ' The kind name comes from the same aligned lookup as the lists, and an unknown code
        ' leaves the cell blank.
        KindIdx = Array.IndexOf(clsDef.P_CsvKind, UpStrName)
        If KindIdx >= 0 Then
            GridSyousai(2, Idx).Value = clsDef.P_CsvKindName(KindIdx)  '種別名
        Else
            GridSyousai(2, Idx).Value = ""
        End If

        ' The header arrays must be long enough for every index used here: Header2 up to 6,
        ' Header3 up to 7 and Header4 up to 5. The one-element placeholders would not be, so this
        ' runs only after a successful read.
        GridSyousai(3, Idx).Value = CsvData.Header4(5)      '型式
        ' Characters 6-7 of the file name go to this column, so sFileName needs at least eight
        ' characters.
        GridSyousai(4, Idx).Value = SelData.sFileName.Substring(6, 2)   'タクトNo
        '作業員未入力の場合は"**"を表示　
        sCode = "**"
        ' The worker text starts as "**". Header2(2) plus a space replaces it, and Header2(1) is
        ' appended; a field beginning with "*" is skipped. For example, "A" and "B" give "A B", a
        ' starred first field with "B" gives "**B", and both starred give "**". Each field must be
        ' non-empty for Substring(0, 1).
        If CsvData.Header2(2).Substring(0, 1) <> "*" Then
            sCode = CsvData.Header2(2) & " "
        End If
        If CsvData.Header2(1).Substring(0, 1) <> "*" Then
            sCode = sCode & CsvData.Header2(1)
        End If
        GridSyousai(5, Idx).Value = sCode          '作業者
        GridSyousai(6, Idx).Value = CsvData.Header2(4)  '作業工程名

        '測定点は種別により表示列を変える

        Select Case SelData.sSyubetu
            ' The measuring point goes to column 7 for AA, VV and VA and to column 8 for P1 and
            ' P2; other kinds leave both blank because the row was cleared above.
            Case "AA", "VV", "VA"
                GridSyousai(7, Idx).Value = CsvData.Header2(6)  '測定点
            Case "P1", "P2"
                GridSyousai(8, Idx).Value = CsvData.Header2(6)  '測定点
            Case Else

        End Select

        GridSyousai(9, Idx).Value = CsvData.Header3(1) '測定ID
        GridSyousai(10, Idx).Value = CsvData.Header3(3)  '流水名
        ' Header3 items 5, 6 and 7 are joined with single spaces.
        GridSyousai(11, Idx).Value = CsvData.Header3(5) & " " & CsvData.Header3(6) & " " & CsvData.Header3(7)  'タクトNo
        GridSyousai(12, Idx).Value = CsvData.Header4(1) '作業者
        GridSyousai(13, Idx).Value = CsvData.Header4(3) '作業工程名

        '濃度/ゲル種がある場合は追加で表示
        sGel = ""
        ' The gel and concentration text is looked up from the selection's panel maker. When the
        ' lookup returns False, column 14 stays at the empty value written during clearing.
        If clsSQL.GetPanelMakerName(SelData.sPanelMaker, _
                                      sGel) = True Then
            GridSyousai(14, Idx).Value = sGel   '濃度/ゲル種
        End If

        GridSyousai(15, Idx).Value = SelData.sKatasiki  'パネル型式


    End Sub
    '******************************************************************************
    '機能      :比較データの有効・無効の制御　　チェックボックス「比較」
    '**
    '引数      :なし
    '**
    '備考      :
    '**          
    '******************************************************************************
    Private Sub chkHikaku_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHikaku.CheckedChanged

        MsgOut(lblMsg, "INFO", "")

        txtHikakuData.Text = ""             'クリア
        ' Checking the box only shows an empty list and prompts the user. The list is filled
        ' later, when a base row is double-clicked.
        If chkHikaku.Checked = True Then
            GridHikaku.Rows.Clear()
            GridHikaku.Visible = True
            MsgOut(lblMsg, "INFO", "「測定データ一覧」 より、比較元のデータをダブルクリックして下さい。")
        Else
            '項目クリア
            tSelectHikaku.sSyubetu = ""
            Call clearSyousaiData(GridSyousai, 1)
            '一覧クリア
            GridHikaku.Visible = False
            chkKokyaku.Checked = False
        End If

    End Sub

    '******************************************************************************
    '機能      :詳細情報のクリア
    '**
    '引数      :nIdx  クリアする行
    '**
    '備考      :
    '**          
    '******************************************************************************
    Private Sub clearSyousaiData(ByVal GridSyousai As System.Windows.Forms.DataGridView, ByVal nIdx As Integer)

        Dim Col As Integer

        '-------------------------------------------------------------------
        '<クリア>
        '-------------------------------------------------------------------

        '情報クリア
        For Col = 0 To Me.GridSyousai.ColumnCount - 1
            ' Every column of row nIdx in the form's GridSyousai is set to "". nIdx must be 0 or
            ' 1, the two rows GridStyleSyousai adds.
            Me.GridSyousai(Col, nIdx).Value = ""         'クリア
        Next

    End Sub


End Class
