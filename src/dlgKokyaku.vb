''' <summary>
''' Shows a dialog where a customer is picked from twelve tabbed list boxes, each filled from the
''' rows that clsSqlmdl.GetKokyakuName returns for that tab's index. Load fills the first tab's
''' list. Each tab click fetches that tab's rows into the shared sArrLst and refills its list. Each
''' row is a comma-separated string: field 0 is a code and field 1 is a name. Only names are shown,
''' so a list's selected index points back into sArrLst to recover both, and OK closes with
''' DialogResult.OK only after a pick.
''' </summary>
Public Class dlgKokyaku

    'グローバル変数
    Public pbTop As Integer     '画面位置(Top)
    Public pbLeft As Integer    '画面位置(Left)
    ''' <summary>
    ''' Public so the code that opens the dialog can read the chosen code and name; a pick sets them
    ''' even if the dialog is later cancelled.
    ''' </summary>
    Public sKokyakuCode As String
    Public sKokyakuName As String

    'ローカル変数
    Private sArrLst As New ArrayList    'リスト用ArrayList変数の宣言
    ''' <summary>
    ''' Holds the fields of the row split most recently, reused by setListItem and the selection
    ''' handler.
    ''' </summary>
    Private sSplitList() As String      'ArrayList格納用Split配列変数の宣言
    ''' <summary>
    ''' A value of -1 means nothing is picked in the list filled most recently, and OK_Button_Click
    ''' will not close while it is -1.
    ''' </summary>
    Private iSelectionIndex As Integer  '顧客が選択されているListIndex

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        'Windows フォーム デザイナで必要です。
        InitializeComponent()

        sKokyakuCode = ""
        sKokyakuName = ""

    End Sub


    ''' <summary>
    ''' 確定ボタン　押下処理
    ''' 選択内容の保持
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click

        '顧客内容が選択されていない場合
        If iSelectionIndex = -1 Then
            ' Without a pick the dialog stays open and no DialogResult is set.
            MessageBox.Show("何も選択されていません")
            Exit Sub
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()


    End Sub


    ''' <summary>
    ''' キャンセルボタン　押下処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' 画面ロード処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub dlgKokyaku_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim objSqlmdl As New clsSqlmdl

        ' pbTop and pbLeft must be assigned before the dialog is shown, because Load copies them
        ' into the form's position here.
        Me.Top = pbTop
        Me.Left = pbLeft

        'タブ幅を調整
        TabList.SizeMode = TabSizeMode.Fixed
        ' With the Fixed size mode, every tab header is 30 pixels wide and 20 high, whatever its
        ' text.
        TabList.ItemSize = New Size(30, 20)

        ' Cleared first so the list holds only this fetch's rows, in the order the selection
        ' handler relies on.
        sArrLst.Clear()
        '画面初期値をセット
        If objSqlmdl.GetKokyakuName(0, sArrLst) Then   'ID番号を0とする
            'リストを設定
            setListItem(Me.lstKanaA, sArrLst)
            '撤去
            objSqlmdl = Nothing
        End If

    End Sub


    ''' <summary>
    ''' タブ選択イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub TabList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabList.Click

        Dim objLst As New ListBox
        Dim objSqlmdl As New clsSqlmdl
        Dim idx As Integer

        ' The tab index is also the ID passed to GetKokyakuName, so the tab order must match the
        ' groups that call returns; for example, tab 3 fetches ID 3 into lstKanaTA.
        idx = CType(sender, TabControl).SelectedIndex

        Select Case idx
            Case 0
                objLst = lstKanaA
            Case 1
                objLst = lstKanaKA
            Case 2
                objLst = lstKanaSA
            Case 3
                objLst = lstKanaTA
            Case 4
                objLst = lstKanaNA
            Case 5
                objLst = lstKanaHA
            Case 6
                objLst = lstKanaMA
            Case 7
                objLst = lstKanaYA
            Case 8
                objLst = lstKanaRA
            Case 9
                objLst = lstKanaWA
            Case 10
                objLst = lstEng
            Case 11
                objLst = lstNum
        End Select

        ' Because the selection handler shares sArrLst, after this fetch only the clicked tab's
        ' indexes map to the right rows.
        sArrLst.Clear()
        'データの取得
        If objSqlmdl.GetKokyakuName(idx, sArrLst) Then
            'リストを設定
            setListItem(objLst, sArrLst)
        Else
            ' sArrLst is now empty, so the tab's old rows are cleared with it.
            objLst.Items.Clear()
        End If

        objLst = Nothing
        objSqlmdl = Nothing


    End Sub


    ''' <summary>
    ''' 顧客名リスト初期化処理
    ''' </summary>
    ''' <param name="objLst">クリア処理対象</param>
    ''' <param name="sArrLst">設定する値</param>
    ''' <remarks></remarks>
    Private Sub setListItem(ByVal objLst As ListBox, ByVal sArrLst As ArrayList)

        Dim strTmp As String
        objLst.Items.Clear()
        Dim i As Integer = 0

        For Each strTmp In sArrLst
            ' The counter i keeps the same order as the For Each, so item n matches row n.
            ' Splitting "C01,Name" gives "C01" and "Name", and a row with no comma has no field 1
            ' and raises an exception.
            sSplitList = Split(sArrLst(i), ",", -1)
            objLst.Items.Add(sSplitList(1))
            i += 1
        Next

        ' A refilled list has no selection, so OK needs a fresh pick.
        iSelectionIndex = -1

    End Sub


    ''' <summary>
    ''' リストボックスクリック時
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub lstKanaA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstKanaA.SelectedIndexChanged, lstKanaHA.SelectedIndexChanged, lstKanaKA.SelectedIndexChanged, lstKanaMA.SelectedIndexChanged, lstKanaNA.SelectedIndexChanged, lstKanaRA.SelectedIndexChanged, lstKanaSA.SelectedIndexChanged, lstKanaTA.SelectedIndexChanged, lstKanaWA.SelectedIndexChanged, lstKanaYA.SelectedIndexChanged, lstEng.SelectedIndexChanged, lstNum.SelectedIndexChanged

        '使用するオブジェクト
        Dim objLsts As New ListBox  '選択されたリストボックス
        Dim strName As String

        ' These strings must match the designer names; otherwise objLsts stays the unattached
        ' ListBox created above and nothing is stored.
        strName = CType(sender, ListBox).Name
        Select Case strName
            Case "lstKanaA"
                objLsts = lstKanaA
            Case "lstKanaKA"
                objLsts = lstKanaKA
            Case "lstKanaSA"
                objLsts = lstKanaSA
            Case "lstKanaTA"
                objLsts = lstKanaTA
            Case "lstKanaNA"
                objLsts = lstKanaNA
            Case "lstKanaHA"
                objLsts = lstKanaHA
            Case "lstKanaMA"
                objLsts = lstKanaMA
            Case "lstKanaYA"
                objLsts = lstKanaYA
            Case "lstKanaRA"
                objLsts = lstKanaRA
            Case "lstKanaWA"
                objLsts = lstKanaWA
            Case "lstEng"
                objLsts = lstEng
            Case "lstNum"
                objLsts = lstNum
        End Select

        ' This skips -1, which a list reports when its items are cleared or its selection is
        ' removed.
        If objLsts.SelectedIndex >= 0 Then
            ' The list index maps straight into sArrLst because setListItem added one item per row
            ' in order, and splitting the row again recovers the code the list does not show.
            sSplitList = Split(sArrLst(objLsts.SelectedIndex), ",", -1)
            sKokyakuCode = sSplitList(0)
            sKokyakuName = sSplitList(1)
            iSelectionIndex = objLsts.SelectedIndex
        End If

        'オブジェクトの解放
        objLsts = Nothing

    End Sub

End Class
