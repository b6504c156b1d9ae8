' Prepares the graph screen and lets the user list measurement data either by customer or by
' measurement date, with each choice clearing the other. The load handler empties the input boxes,
' styles the three grids and replaces the selection and CSV state objects (tSelectKihon,
' tSelectHikaku, csvKihon, csvHikaku) with new instances. It then calls InitGraf to reset the
' chart area. Both dialog buttons read the dialog's result before disposing it, and on a valid
' choice call DispKihonIchiran to fill the list.
#Region " Option & Imports "
Option Explicit On

Imports C1.Win.C1Chart
Imports System.Data.OleDb
Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports NonHCopyNet

Imports System.IO ' System.IO.Fileの為
#End Region

#Region " クラス定義 "
Partial Public Class frmGraph
    Inherits System.Windows.Forms.Form

#Region " 画面ロード "
    ''' <remarks>画面のロードイベント</remarks>
    Private Sub frmGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '顧客名
        txtKokyakuCode.Text = ""
        ' The code box stays hidden and disabled; it only carries the code returned by the
        ' customer dialog next to the visible name.
        txtKokyakuCode.BackColor = Color.White
        txtKokyakuCode.Enabled = False
        txtKokyakuCode.Visible = False
        txtKokyakuName.Text = ""
        txtKokyakuName.BackColor = Color.White
        txtKokyakuName.Enabled = False
        '測定日
        txtKeisokubi.Text = ""
        txtKeisokubi.BackColor = Color.White
        txtKeisokubi.Enabled = False

        '基本情報グリッド
        GridStyle(GridKihon)
        ' GridStyle indexes columns 0 through 9, so the basic and comparison grids must already
        ' define at least ten columns when the form loads.
        GridStyle(GridHikaku)
        GridStyleSyousai(GridSyousai)
        txtKihonData.Text = ""
        txtHikakuData.Text = ""

        'クラス内の情報をクリア
        tSelectKihon = New SENTAKU
        ' New instances discard any selection or loaded CSV data left over from earlier use of the
        ' form.
        tSelectHikaku = New SENTAKU
        csvKihon = New CsvData
        csvHikaku = New CsvData
        ' sDtType is reset explicitly on both objects after construction.
        csvKihon.sDtType = ""
        csvHikaku.sDtType = ""

        '画面情報の初期化
        Call InitGraf()

        '案内メッセージ表示
        Call MsgOut(lblMsg, "INFO", "「顧客名」 または 「測定日」 を設定して下さい。")

    End Sub

#End Region

    ''' <summary>
    ''' Returns the display to its starting state. The only option left checked is basic data, and
    ''' only it and the basic-characteristics box stay visible. Every other checkbox, group panel
    ''' and legend label is unchecked or hidden, and both chart groups lose their series.
    ''' </summary>
    Private Sub InitGraf()
        '=====================================
        '画面表示内容をクリア
        '=====================================
        '計測種別
        lblKeisokuSyubetu.Text = ""

        '比較データ
        chkHikaku.Checked = False
        chkKokyaku.Checked = False
        GridHikaku.Visible = False

        '------------------------------------------------------------------------------------------
        '   ストリング
        '------------------------------------------------------------------------------------------
        chkST1_ST.Checked = False
        chkST2_ST.Checked = False
        chkST3_ST.Checked = False
        chkST4_ST.Checked = False
        chkST1_ST.Visible = False
        chkST2_ST.Visible = False
        chkST3_ST.Visible = False
        chkST4_ST.Visible = False

        '------------------------------------------------------------------------------------------
        '   単体資材グラフ
        '------------------------------------------------------------------------------------------
        chkDenatu.Checked = False
        chkDenryoku.Checked = False
        chkDenryu.Checked = False
        chkDenatu.Visible = False
        chkDenryoku.Visible = False
        chkDenryu.Visible = False

        chkST1_TK.Checked = False
        chkST2_TK.Checked = False
        chkST3_TK.Checked = False
        chkST4_TK.Checked = False
        chkST1_TK.Visible = False
        chkST2_TK.Visible = False
        chkST3_TK.Visible = False
        chkST4_TK.Visible = False

        '------------------------------------------------------------------------------------------
        '   特性グラフ
        '------------------------------------------------------------------------------------------
        chkIVTokusei.Checked = False
        chkPVTokusei.Checked = False
        ' Basic data is the one series selected by default; the comparison and characteristic
        ' options are unchecked here.
        chkKihonData.Checked = True
        chkKisoTokusei.Checked = False
        chkIVTokusei.Visible = False
        chkPVTokusei.Visible = False
        chkKihonData.Visible = True
        chkKisoTokusei.Visible = True

        lblSaidaiHiritu.Text = ""

        '------------------------------------------------------------------------------------------
        '   表示エリア
        '------------------------------------------------------------------------------------------
        grpString.Visible = False
        grpTokusei.Visible = False
        grpKihonData.Visible = False
        grpKijunData.Visible = False

        lblHanreiDenatu.Visible = False
        lblHanreiDenryoku.Visible = False
        lblHanreiDenryu.Visible = False
        lblHanreiIV.Visible = False
        lblHanreiPV.Visible = False
        lblHanreiKihon.Visible = False
        lblHanreiHikaku.Visible = False
        lblHanreiKiso.Visible = False

        Call RenzokuDispControl(False)

        ' Chart のSeries一覧をクリアする
        Me.CChart.ChartGroups(0).ChartData.SeriesList.Clear()
        Me.CChart.ChartGroups(1).ChartData.SeriesList.Clear()

        ' DoEvents lets pending paint messages run, so the cleared controls redraw before the
        ' caller goes on.
        System.Windows.Forms.Application.DoEvents()

    End Sub

#Region " 顧客データ一覧表示ボタン押下処理 "
    ''' <remarks>「顧客データ一覧表示」ボタン押下処理</remarks>
    Private Sub btnKokyakuShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKokyakuShow.Click

        Dim ssql As New clsSqlmdl
        Dim dlg As dlgKokyaku
        Dim kok As KOKYAKU

        kok = New KOKYAKU

        '顧客一覧ダイアログを起動
        dlg = New dlgKokyaku
        ' Places the dialog 65 pixels down and right of the form's corner; the calendar dialog
        ' uses 85 pixels down instead.
        dlg.pbTop = Me.Top + 65
        dlg.pbLeft = Me.Left + 65
        dlg.ShowDialog()

        '測定日クリア
        txtKeisokubi.Text = ""

        ' The date box is cleared before the result is checked, so even a cancelled dialog drops
        ' the date filter. Customer and date filters are never both set.
        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            ' A blank name is ignored, leaving the name box and the list unchanged.
            If Not dlg.sKokyakuName.Trim = "" Then
                txtKokyakuName.Text = dlg.sKokyakuName
                txtKokyakuCode.Text = dlg.sKokyakuCode
                '基本情報を表示する
                Call DispKihonIchiran()
            End If
        End If
        ' The dialog's name and code are read before Dispose. After disposal, the reference is
        ' dropped.
        dlg.Dispose()
        dlg = Nothing

        '案内メッセージ表示
        Call MsgOut(lblMsg, "INFO", "一覧内のデータを「ダブルクリック」する事で、グラフを表示するデータを選択できます。")

    End Sub
#End Region

#Region " 測定日データ一覧表示ボタン押下処理 "
    ''' <remarks>「測定日データ一覧表示」ボタン押下処理</remarks>
    Private Sub btnKeisokuShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKeisokuShow.Click

        Dim dlg As dlgCalendar
        Dim sDate As String

        Dim dt As DateTime

        'カレンダーダイアログを起動
        dlg = New dlgCalendar
        dlg.pbTop = Me.Top + 85
        dlg.pbLeft = Me.Left + 65
        dlg.ShowDialog()

        '顧客名クリア
        txtKokyakuCode.Text = ""
        txtKokyakuName.Text = ""

        If dlg.DialogResult = Windows.Forms.DialogResult.OK Then
            If Not dlg.sSelectDate.Trim = "" Then
                ' Treats sSelectDate as at least eight digits and splits it 4-2-2 into year, month
                ' and day joined by slashes. A shorter string makes Substring throw.
                sDate = dlg.sSelectDate.Substring(0, 4) & "/" & dlg.sSelectDate.Substring(4, 2) & "/" & dlg.sSelectDate.Substring(6, 2)
                ' If TryParse fails, the date box stays empty and the list is not refreshed, but
                ' the customer fields have already been cleared.
                If DateTime.TryParse(sDate, dt) Then
                    txtKeisokubi.Text = sDate
                    '基本情報を表示する
                    Call DispKihonIchiran()
                End If
            End If
        End If

        dlg.Dispose()
        dlg = Nothing

        '案内メッセージ表示
        Call MsgOut(lblMsg, "INFO", "一覧内のデータを「ダブルクリック」する事で、グラフを表示するデータを選択できます。")

    End Sub
#End Region

#Region " 閉じるボタン押下処理 "
    ''' <remarks>データ解析を閉じるた時の処理</remarks>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Dispose follows Close so the form's resources are released as soon as the button is
        ' pressed.
        Me.Close()
        Me.Dispose()
    End Sub
#End Region

#Region " データグリッド描画処理 "
    ''' <summary>
    ''' データグリッド描画処理
    ''' </summary>
    Private Sub GridStyle(ByVal GridIchiran As DataGridView)

        ' Applies the common list style to whichever grid is passed; the basic and comparison
        ' grids share it.
        Dim dgc As DataGridViewColumn

        With GridIchiran
            ' Only columns that already exist are made unsortable, so the columns must be defined
            ' before this runs.
            For Each dgc In .Columns
                'ソートボタン無し
                dgc.SortMode = DataGridViewColumnSortMode.NotSortable
            Next

            '列ヘッダーの文字位置
            .ColumnHeadersDefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            ' 新しい行を自動生成する機能を無効化
            .AllowUserToAddRows = False

            '--------------------------------------------------------------------------
            ' 行ヘッダーを表示しない
            '--------------------------------------------------------------------------
            .RowHeadersVisible = False

            '--------------------------------------------------------------------------
            ' 一度に複数行を選択しないようにする
            '--------------------------------------------------------------------------
            .MultiSelect = False
            ' With MultiSelect off and FullRowSelect on, a click always selects exactly one whole
            ' row.
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect

            '--------------------------------------------------------------------------
            ' 列のリサイズは可
            '--------------------------------------------------------------------------
            .AllowUserToResizeColumns = True

            '--------------------------------------------------------------------------
            ' 行のリサイズは不可
            '--------------------------------------------------------------------------
            .AllowUserToResizeRows = False

            '----- 編集不可項目
            .Columns(0).ReadOnly = True
            ' Columns 0 through 3 are the visible, read-only ones.
            .Columns(1).ReadOnly = True
            .Columns(2).ReadOnly = True
            .Columns(3).ReadOnly = True
            .Columns(4).ReadOnly = True
            ' Columns 4 through 9 are read-only and hidden; their cells still hold values even
            ' though they are not shown.
            .Columns(4).Visible = False
            .Columns(5).ReadOnly = True
            .Columns(5).Visible = False
            .Columns(6).ReadOnly = True
            .Columns(6).Visible = False
            .Columns(7).ReadOnly = True
            .Columns(7).Visible = False
            .Columns(8).ReadOnly = True
            .Columns(8).Visible = False
            .Columns(9).ReadOnly = True
            .Columns(9).Visible = False

        End With

    End Sub
#End Region

End Class
#End Region
