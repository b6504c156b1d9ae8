' Maintains two kinds of master data on a two-tab form: customer records, and panel makers with
' their panel types and four numeric coefficients per type. Every read and write goes through
' clsSqlmdl, whose Boolean results decide whether the screen is reset or an error is shown in the
' tab's message label. The maker list is kept in the shared sArrMakerName as "code,name" strings,
' and each maker ListBox or ComboBox is filled from it in the same order, so a control's
' SelectedIndex is used directly as an index into that list. Each tab's Save button acts on a mode
' text held in lblModeKok or lblModePanel, which the other buttons set beforehand. Choosing a
' maker loads that maker's types into an array whose positions match the type combo's items.
Option Strict On
Option Explicit On


Imports Microsoft.SqlServer.Management.Smo
Imports Microsoft.SqlServer.Management.Common
Imports StringTracePC.clsDefine

Public Class frmMaintenance

    '==========================================================================================
    '   定数定義
    '==========================================================================================


    '==========================================================================================
    '   変数定義
    '==========================================================================================
    Private tblKokyaku As KOKYAKU = New KOKYAKU
    ''' <summary>
    ''' The customer tab's types: item i of cmbKatasiki matches tblPanel(i), and tblPanelCnt is the
    ''' number of rows loaded. The panel tab keeps its own in tblPanelKata and tblPanelKataCnt.
    ''' </summary>
    Private tblPanel() As PANEL
    Private tblPanelCnt As Integer
    Private tblPanelKata() As PANEL
    Private tblPanelKataCnt As Integer
    ''' <summary>
    ''' Shared maker list, one "code,name" string per maker, split on the comma with element 0 as
    ''' the code and element 1 as the display name. SetPanelMakerCombo and SetPanelMakerList refill
    ''' it, and callers clear it first, so after a load entry i belongs to item i of the control
    ''' just filled. Every maker control reads its selection back through this list, so the list
    ''' must reflect the same query and order as the control being read.
    ''' </summary>
    Private sArrMakerName As New ArrayList


    '==========================================================================================
    '   メソッド
    '==========================================================================================

    '----------------------------------------------------------
    '   機能        :   フォームロード
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub frmMaintenance_Load( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles MyBase.Load


        '   入力文字数制限
        txtKokyakuCode.MaxLength = 4
        txtKokyakuName.MaxLength = 30
        txtNameKana.MaxLength = 20
        txtSettibasyo.MaxLength = 30
        ' Seven characters matches the postal code that CheckKokyakuData later accepts as digits
        ' only once narrowed.
        txtYuubinbangou.MaxLength = 7
        txtJyuusyo.MaxLength = 50
        txtTel1.MaxLength = 11
        txtTel2.MaxLength = 11
        txtMail.MaxLength = 30

        cmbMaker.MaxLength = 4
        cmbKatasiki.MaxLength = 20
        txtPawakon.MaxLength = 30
        ' Ten characters fits the yyyy/MM/dd text written by btnSinki_Click and by the date
        ' normalisation in CheckKokyakuData.
        txtTourokubi.MaxLength = 10
        txtSettibi.MaxLength = 10


        '--   初期設定
        '   ③⑤⑪詳細情報   --------------------------------------------------------
        lblModeKok.Text = "変更"                '--  更新区分

        ' The reference fields are filled only from the customer dialog; disabling blocks typing,
        ' and the white background keeps them looking like normal fields rather than greyed out.
        txtKNo.Enabled = False
        txtKNo.BackColor = Color.White
        txtName.Enabled = False
        txtName.BackColor = Color.White

        ' The customer code and the registration date are assigned by btnSinki_Click or come from
        ' a loaded record, so the user never types them.
        txtKokyakuCode.Enabled = False
        txtKokyakuCode.BackColor = Color.White
        txtTourokubi.Enabled = False
        txtTourokubi.BackColor = Color.White

        ' These four boxes only display the coefficients of the type picked in cmbKatasiki, copied
        ' there by cmbKatasiki_SelectedIndexChanged.
        txtTanrakuKok.Enabled = False
        txtTanrakuKok.BackColor = Color.White
        txtKaihouKok.Enabled = False
        txtKaihouKok.BackColor = Color.White
        txtTyokuretuKok.Enabled = False
        txtTyokuretuKok.BackColor = Color.White
        txtKyokusenKok.Enabled = False
        txtKyokusenKok.BackColor = Color.White


        '   パネル情報     --------------------------------------------------------
        lblModePanel.Text = "変更"                '--  更新区分

        txtPanelMakerName.MaxLength = 50
        txtPanelKatasikiCode.MaxLength = 20
        txtTanraku.MaxLength = 10
        txtKaihou.MaxLength = 10
        txtTyokuretu.MaxLength = 10
        txtKyokusen.MaxLength = 10

        ' Panel tab: the maker code shows a value from the maker list or from btnSinkiMaker_Click,
        ' and the type code box is enabled only by btnSinkiKatasiki_Click.
        txtPanelMakerCode.Text = ""
        txtPanelMakerName.Text = ""

        txtPanelMakerCode.Enabled = False
        txtPanelMakerCode.BackColor = Color.White
        txtPanelKatasikiCode.Text = ""
        txtPanelKatasikiCode.Enabled = False
        cmbMakerNameHenkou.Enabled = False

        ' Each combo load refills sArrMakerName, so it is cleared before each call; both loads run
        ' the same query, so the list ends up index-aligned with both combos.
        sArrMakerName.Clear()
        SetPanelMakerCombo(cmbPanelMakerName)
        sArrMakerName.Clear()
        SetPanelMakerCombo(cmbMakerNameHenkou)

    End Sub

    '----------------------------------------------------------
    '   機能        :   顧客　参照ボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnKokyaku_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnKokyaku.Click

        ' Flow: show the customer picker, then load the chosen customer's full record and display
        ' it; a cancelled dialog or an empty name changes nothing on screen.
        Dim objSql As New clsSqlmdl
        Dim dlgCust As dlgKokyaku
        Dim workTbl As New KOKYAKU

        dlgCust = New dlgKokyaku
        ' The dialog is given a position offset from this form's top-left corner.
        dlgCust.pbTop = Me.Top + 150
        dlgCust.pbLeft = Me.Left + 25
        dlgCust.ShowDialog()
        If dlgCust.DialogResult = Windows.Forms.DialogResult.OK Then
            '   選択あり
            Call ClearKokyakuTable(workTbl)
            ' ClearKokyakuTable above has already blanked workTbl and reloaded cmbMaker; a blank
            ' returned name is treated as "nothing chosen" and leaves the screen as it was.
            If dlgCust.sKokyakuName.Trim <> "" Then
                '   選択データあり
                txtName.Text = dlgCust.sKokyakuName
                txtKNo.Text = dlgCust.sKokyakuCode

                '   データ取得
                workTbl.sKokyakuNo = txtKNo.Text
                ' workTbl is passed with only sKokyakuNo set; the displayed fields come from
                ' workTbl after this call returns True.
                If objSql.GetKokyakuInf(workTbl) Then
                    '   取得OK
                    '   パネルメーカーコンボセット
                    sArrMakerName.Clear()
                    ' The maker combo must be reloaded before SetTableToGamen, because that method
                    ' finds the record's maker code in sArrMakerName and selects the matching
                    ' combo index, which in turn loads the type list.
                    Call SetPanelMakerCombo(cmbMaker)

                    '   表示
                    Call SetTableToGamen(workTbl)
                    ' A loaded customer is edited in 変更 mode; Save reads the values back from the
                    ' screen, not from workTbl.
                    lblModeKok.Text = "変更"

                Else
                    '   取得失敗
                    Call MsgOut(lblMsgKok, "ERR", "「顧客情報」の取得に失敗しました。")
                End If
            End If
        End If
        ' The dialog is shown modally, so it is disposed here once its selected values have been
        ' copied.
        dlgCust.Dispose()
        dlgCust = Nothing

    End Sub

    '----------------------------------------------------------
    '   機能        :   顧客　新規登録ボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnSinki_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnSinki.Click

        ' Starts a new record: blank the screen, reload the maker combo, then propose the next
        ' customer code and today's date.
        Dim objSql As New clsSqlmdl
        Dim sKokyakuCode As String
        Dim workTbl As New KOKYAKU

        ' Starting value passed to GetKokyakuMaxCode; whatever it holds afterwards must be
        ' numeric, or the CInt in the numbering line throws.
        sKokyakuCode = "0000"

        '--   顧客テーブル初期化
        lblModeKok.Text = "新規登録"
        ' Clearing a fresh KOKYAKU and showing it empties every input; ClearKokyakuTable also
        ' resets cmbMaker and the type and coefficient boxes.
        Call ClearKokyakuTable(workTbl)
        Call SetTableToGamen(workTbl)

        sArrMakerName.Clear()
        Call SetPanelMakerCombo(cmbMaker)

        '   顧客コード採番
        If objSql.GetKokyakuMaxCode(sKokyakuCode) Then
            '   採番OK
            txtKokyakuCode.Text = (CInt(sKokyakuCode) + 1).ToString("000#")
            ' The code line above adds one to the returned maximum and pads with "000#": a maximum
            ' of "0041" gives 42, shown as "0042".
            txtTourokubi.Text = Today.ToString("yyyy/MM/dd")

        Else
            '   採番失敗
            Call MsgOut(lblMsgKok, "ERR", "「顧客番号」の採番に失敗しました。")
        End If

    End Sub

    '----------------------------------------------------------
    '   機能        :   パネルメーカー 選択時
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub cmbMaker_SelectedIndexChanged( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles cmbMaker.SelectedIndexChanged

        ' Rebuilds the customer tab's type list whenever a maker is chosen, whether by the user or
        ' by SetTableToGamen setting SelectedIndex.
        Dim objSql As New clsSqlmdl
        Dim i As Integer
        Dim sPanelMaker As String = ""
        Dim sPanelMakerCode() As String

        ' DropDownList allows only listed types, so any SelectedIndex of cmbKatasiki is a position
        ' in tblPanel.
        cmbKatasiki.DropDownStyle = ComboBoxStyle.DropDownList
        ' Only the list is cleared here; the four coefficient boxes keep their text until another
        ' type is chosen or ClearKokyakuTable runs.
        cmbKatasiki.Items.Clear()

        '   パネルメーカー一覧が取得あるか
        If sArrMakerName.Count < 0 Then
            Exit Sub
        End If

        ' The array is reset to a single element before the reload, so entries from the previously
        ' chosen maker are not carried over.
        ReDim tblPanel(0)

        '   選択されたパネルメーカーの型式一覧をセット
        If cmbMaker.SelectedIndex >= 0 Then
            ' The maker code is taken from the shared list at the same index: an entry "0003,name"
            ' gives "0003", which is what GetPanelInf is queried with.
            sPanelMakerCode = Split(CStr(sArrMakerName(cmbMaker.SelectedIndex)), ",")
            sPanelMaker = sPanelMakerCode(0)

            '   テーブル読み込み
            If objSql.GetPanelInf(sPanelMaker, tblPanel, tblPanelCnt) Then
                '   型式一覧ロード
                For i = 0 To tblPanelCnt - 1
                    ' Items are added in array order, so item i of cmbKatasiki is tblPanel(i);
                    ' cmbKatasiki_SelectedIndexChanged relies on this.
                    cmbKatasiki.Items.Add(tblPanel(i).sPanelKata)
                Next
            Else
                '   型式一覧ゼロ
                cmbKatasiki.Items.Clear()
            End If
        End If
        ' If no maker is selected, the type list stays empty and tblPanel holds the single reset
        ' element.
        objSql = Nothing

    End Sub

    '----------------------------------------------------------
    '   機能        :   「パネル型式」選択時
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub cmbKatasiki_SelectedIndexChanged( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles cmbKatasiki.SelectedIndexChanged

        ' Copies the chosen type's coefficients from tblPanel into the read-only boxes on the
        ' customer tab.
        Dim idx As Integer

        '   直接入力された場合は、処理を行わない
        idx = cmbKatasiki.SelectedIndex
        ' SelectedIndex is -1 when nothing is chosen, for example right after the list is cleared,
        ' and the method returns without touching the boxes.
        If idx < 0 Or idx > tblPanelCnt Then
            Exit Sub
        End If

        '   パネル型式の詳細情報をセット
        If Not Single.IsNaN(tblPanel(idx).fTanraku) Then
            ' A NaN coefficient skips its assignment, so that box keeps its earlier text instead
            ' of being blanked; the same rule applies to the three fields below. CStr formats the
            ' Single in the current culture.
            txtTanrakuKok.Text = CStr(tblPanel(idx).fTanraku)
        End If
        If Not Single.IsNaN(tblPanel(idx).fKaihou) Then
            txtKaihouKok.Text = CStr(tblPanel(idx).fKaihou)
        End If
        If Not Single.IsNaN(tblPanel(idx).fTyokuretu) Then
            txtTyokuretuKok.Text = CStr(tblPanel(idx).fTyokuretu)
        End If
        If Not Single.IsNaN(tblPanel(idx).fKyokusen) Then
            txtKyokusenKok.Text = CStr(tblPanel(idx).fKyokusen)
        End If

    End Sub

    '----------------------------------------------------------
    '   機能        :   削除ボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnDelete_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnDelete.Click

        ' Only switches the mode; the customer is deleted by btnSave_Click in its 削除 case, after
        ' the in-use check and a confirmation dialog.
        lblModeKok.Text = "削除"

    End Sub

    '----------------------------------------------------------
    '   機能        :   キャンセルボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnCancel_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnCancel.Click

        '--   顧客テーブル初期化
        lblModeKok.Text = "変更"
        ' Clears the form-level record and every customer input, reloading cmbMaker through
        ' ClearKokyakuTable; txtKNo and txtName are left as they were.
        Call ClearKokyakuTable(tblKokyaku)
        Call SetTableToGamen(tblKokyaku)

    End Sub

    '----------------------------------------------------------
    '   機能        :   保存ボタンボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnSave_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnSave.Click

        ' Save dispatches on the mode label text. 新規登録 and 変更 share one write path, and 削除 deletes
        ' the code shown in txtKokyakuCode.
        Dim objSql As New clsSqlmdl
        Dim sErrMsg As String

        '   初期処理
        sErrMsg = ""
        ' An empty INFO message clears any earlier result before the new outcome is shown.
        Call MsgOut(lblMsgKok, "INFO", "")

        ' For 新規登録 and 変更 the order is: screen to tblKokyaku, CheckKokyakuData, then
        ' UpdateKokyaku. The check both validates and rewrites fields in place (narrowed digits,
        ' upper-case half-width kana, reformatted date), so the write receives the normalised
        ' values. The error text prefers sErrMsg and falls back to objSql.ErrMsg.
        Select Case lblModeKok.Text
            '   顧客情報の保存（新規登録・保存）
            Case "新規登録", "変更"             '--  更新区分

                '   画面→テーブル
                Call SetGamenToTable(tblKokyaku)

                '   入力チェック
                If CheckKokyakuData(tblKokyaku) = False Then
                    '   エラー
                    Exit Sub
                End If

                '   更新処理
                If objSql.UpdateKokyaku(tblKokyaku, sErrMsg) = False Then
                    '   エラー
                    Call MsgOut(lblMsgKok, "ERR", If(sErrMsg <> "", sErrMsg, objSql.ErrMsg))
                    Exit Sub
                End If

                '   テーブル初期化
                Call ClearKokyakuTable(tblKokyaku)
                ' After a successful write the record and screen are cleared, so a second Save has
                ' no customer name and stops in CheckKokyakuData.
                Call SetTableToGamen(tblKokyaku)

                '   顧客情報の削除
            Case "削除"
                '-- 対象の顧客情報が「計測管理」の「計測№」に設定されている場合は削除対象外とする

                '   「計測管理」に、削除対象の顧客が使われているか
                If objSql.CheckKeisokuKanri(txtKokyakuCode.Text.Trim) = True Then
                    '   使用されている場合は、「割当解除」を行う必要がある
                    Call MsgOut(lblMsgKok, "ERR", "「計測情報」 に割り当てられています。 「割当解除」 を行ってください。")
                    ' The usage check runs before the confirmation dialog, so a customer
                    ' referenced by measurement records is refused without any prompt.
                    Exit Sub
                End If

                '   指定顧客の削除
                If txtKokyakuCode.Text.Trim <> "" Then
                    '   確認ダイアログをだす
                    If MessageBox.Show( _
                                    "顧客番号 " & txtKokyakuCode.Text & "　を削除します" & vbCr & vbCr & _
                                    "よろしいですか？", "顧客情報　削除確認", _
                                    MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                        '   削除処理
                        If objSql.DeleteKokyakuInf(txtKokyakuCode.Text.Trim) Then
                            '   削除OK
                            '   テーブル初期化
                            Call ClearKokyakuTable(tblKokyaku)
                            ' On success the record and inputs are cleared, which also leaves
                            ' txtKokyakuCode blank.
                            Call SetTableToGamen(tblKokyaku)
                        Else
                            '   削除失敗
                            Call MsgOut(lblMsgKok, "ERR", "顧客番号 ： " & txtKokyakuCode.Text.Trim & " の削除に失敗しました。")
                            ' Leaving here keeps the failed code and its data on screen.
                            Exit Sub
                        End If
                    End If
                End If

                '   入力内容をクリア
                txtKNo.Text = ""
                ' Reached after a successful delete, after the user answers No, or when the code
                ' box is blank; in every case the reference fields are cleared.
                txtName.Text = ""

        End Select

        ' Any path that leaves the Select without Exit Sub, including a declined delete or a mode
        ' text outside the listed cases, shows this message and returns to 変更 mode.
        Call MsgOut(lblMsgKok, "INFO", "顧客情報を登録しました。")
        lblModeKok.Text = "変更"

    End Sub

    '----------------------------------------------------------
    '   機能        :   閉じるボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnClose_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnClose.Click

        ' Close is followed by Dispose; nothing else on the form is used after this.
        Me.Close()
        Me.Dispose()

    End Sub

    '----------------------------------------------------------
    '   機能        :   パネルメーカー登録一覧　参照ボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnPanelIchiran_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnPanelIchiran.Click

        ' The list is rebuilt from a fresh sArrMakerName, so list index i matches entry i when
        ' lstPanelMakerName_SelectedIndexChanged reads it back.
        sArrMakerName.Clear()
        Call SetPanelMakerList(lstPanelMakerName)
        txtPanelMakerCode.Text = ""
        txtPanelMakerName.Text = ""
        Call MsgOut(lblMsgPnl, "INFO", "「パネルメーカー登録一覧」より選択して下さい。「パネルメーカー名称」変更後、「保存」をクリックして下さい。")

    End Sub

    '----------------------------------------------------------
    '   機能        :   パネルメーカー　新規登録ボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnSinkiMaker_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnSinkiMaker.Click

        ' Proposes the code for a new maker from the codes already in sArrMakerName; only the code
        ' box is filled, and the user then types the name.
        Dim sWork As String
        Dim sMakerCode = "0000"
        Dim sMakerName() As String
        Dim i As Integer

        i = 0
        ' The loop keeps overwriting sMakerCode, so the result is the code of the last entry in
        ' the list as last loaded: if it ends with "0007,name", the new code is 7 + 1, shown as
        ' "0008". An empty list leaves "0000" and gives "0001".
        For Each sWork In sArrMakerName
            sMakerName = Split(CStr(sArrMakerName(i)), ",")
            sMakerCode = sMakerName(0)
            i += 1
        Next

        txtPanelMakerCode.Text = (CInt(sMakerCode) + 1).ToString("000#")

        Call MsgOut(lblMsgPnl, "INFO", "「パネルメーカー名称」を入力後、「保存」をクリックして下さい。")

    End Sub

    '----------------------------------------------------------
    '   機能        :   パネルメーカー　保存ボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnSaveMaker_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnSaveMaker.Click

        ' Saves either a new maker (code from btnSinkiMaker_Click) or a renamed one (code from the
        ' list selection) through the same UpdatePanelMaker call.
        Dim objSql As New clsSqlmdl
        Dim sErrMsg As String
        Dim sPanelMakerCode As String
        Dim sPanelMakerName As String

        '   初期処理
        sErrMsg = ""
        ' Both values are trimmed before the checks and before the write.
        sPanelMakerCode = txtPanelMakerCode.Text.Trim
        sPanelMakerName = txtPanelMakerName.Text.Trim
        Call MsgOut(lblMsgPnl, "INFO", "")

        '   入力チェック
        '   パネルメーカーコードが設定されているか
        If sPanelMakerCode.Trim = "" Or sPanelMakerName.Trim = "" Then
            '   未設定の場合はエラー
            Call MsgOut(lblMsgPnl, "ERR", "「パネルメーカー名称」が選択されていません。")
            ' A code without a name, or a name without a code, stops here before any database
            ' call.
            Exit Sub
        End If

        '   パネルメーカー名称の文字数がオーバーしていないか
        If sPanelMakerName.Length > 50 Then
            '   オーバーしている場合は、エラー
            Call MsgOut(lblMsgPnl, "ERR", "「パネルメーカー名称」が長すぎます")
        Else
            '   既に登録されているパネルメーカー名称かをチェック
            If objSql.ChkMakerPanelName(sPanelMakerName) = True Then
                ' Any name that already exists is refused, which includes saving a listed maker
                ' without changing its name.
                Call MsgOut(lblMsgPnl, "ERR", "既に登録済です")
                Exit Sub
            End If

            '   パネルメーカー名称テーブル更新処理
            If objSql.UpdatePanelMaker(sPanelMakerCode, sPanelMakerName, sErrMsg) Then
                '   更新OK
                '   再表示
                sArrMakerName.Clear()
                ' After a successful write the list and both panel-tab combos are reloaded in
                ' turn, each clearing and refilling sArrMakerName; they come from the same query,
                ' so the indexes agree. cmbMaker on the customer tab is not refreshed here.
                If SetPanelMakerList(lstPanelMakerName) Then
                    txtPanelMakerCode.Text = ""
                    txtPanelMakerName.Text = ""
                End If

                sArrMakerName.Clear()
                SetPanelMakerCombo(cmbPanelMakerName)

                sArrMakerName.Clear()
                SetPanelMakerCombo(cmbMakerNameHenkou)

                ' The cursor is set back to the default arrow.
                Me.Cursor = Cursors.Default

                Call MsgOut(lblMsgPnl, "INFO", "パネルメーカー名称を登録しました。")

                ' The success path leaves here. A name longer than 50 characters only shows its
                ' error and then reaches the release below.
                objSql = Nothing
                Exit Sub

                '--------  処理ＮＧ  --------------------------------------------------------------
            Else
                '   更新失敗
                Call MsgOut(lblMsgPnl, "ERR", sErrMsg)

            End If

        End If

        objSql = Nothing

    End Sub

    '----------------------------------------------------------
    '   機能        :   パネル型式　新規登録ボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnSinkiKatasiki_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnSinkiKatasiki.Click

        ' The target-maker combo is used only by 型式メーカー変更, so it is disabled while a new type is
        ' entered.
        cmbMakerNameHenkou.Enabled = False

        '   パネル型式コードテキストボックスの入力禁止を解除
        txtPanelKatasikiCode.Enabled = True

        '   入力エリアを初期化
        txtPanelKatasikiCode.Text = ""
        txtTanraku.Text = ""
        txtKaihou.Text = ""
        txtTyokuretu.Text = ""
        txtKyokusen.Text = ""

        ' 新規登録 shares the 変更 save path in btnSaveKatasiki_Click; only this mode enables the type
        ' code box for typing.
        lblModePanel.Text = "新規登録"

        Call MsgOut(lblMsgPnl, "INFO", "「パネル型式」・「パネル型式詳細情報」を入力後、「保存」をクリックして下さい。")

    End Sub

    '----------------------------------------------------------
    '   機能        :   型式メーカー変更ボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnMakerHenkou_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnMakerHenkou.Click

        ' Enables and reloads the target combo; the source maker is whatever cmbPanelMakerName
        ' shows when Save is pressed.
        lblModePanel.Text = "型式メーカー変更"

        '   変更するパネルメーカー名称の設定リストをロード
        cmbMakerNameHenkou.Enabled = True
        ' The reload refills sArrMakerName, which btnSaveKatasiki_Click uses to resolve both the
        ' source and the target index.
        sArrMakerName.Clear()
        Call SetPanelMakerCombo(cmbMakerNameHenkou)

        Call MsgOut(lblMsgPnl, "INFO", "変更先の「パネルメーカー名称」，「パネル型式」を選択後、「保存」をクリックして下さい。")

    End Sub

    '----------------------------------------------------------
    '   機能        :   型式削除ボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnKatasikiSakujyo_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnKatasikiSakujyo.Click

        ' Only sets the mode; the type shown in txtPanelKatasikiCode is deleted when Save is
        ' pressed, after confirmation.
        lblModePanel.Text = "型式削除"

        Call MsgOut(lblMsgPnl, "INFO", "削除する　「パネル型式」を選択後、「保存」をクリックして下さい。")

    End Sub

    '----------------------------------------------------------
    '   機能        :   パネル型式　保存ボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnSaveKatasiki_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnSaveKatasiki.Click

        Dim objSql As New clsSqlmdl
        ' fChk only receives TryParse's result; the stored value is converted again with CSng, and
        ' both use the current culture.
        Dim fChk As Single
        ' Only this single record is sent to the database. The panel tab's tblPanelKata is
        ' refreshed afterwards through cmbPanelMakerName_SelectedIndexChanged.
        Dim PanelInf As New PANEL

        '   初期処理
        Dim sErrMsg As String = ""
        Dim sOrgMakerCode As String = ""            '--  変更前パネルメーカーコード
        Dim sChangeMakerCode As String = ""         '--  変更後パネルメーカーコード
        Dim sPanelMakerBf As String = ""            '--  変更前パネルメーカー名称（表示）
        Dim sPanelMakerAf As String = ""            '--  変更後パネルメーカー名称（表示）
        Dim sPanelMakerCodeBf() As String
        Dim sPanelMakerCodeAf() As String
        Dim sMsg As String = ""
        Dim sPanelKatasiki As String = ""

        ' Save dispatches on lblModePanel; every successful path ends in the shared reset after
        ' the Select.
        Call MsgOut(lblMsgPnl, "INFO", "")

        Select Case lblModePanel.Text

            Case "新規登録", "変更"
                '   パネルメーカー名称コンボボックスが正常に設定されている場合実行

                '   入力情報チェック
                '   パネルメーカーが選択されているか
                If cmbPanelMakerName.SelectedIndex < 0 Then
                    ' A maker must be chosen because its code, not its name, is stored with the
                    ' type.
                    Call MsgOut(lblMsgPnl, "ERR", "「パネルメーカー」を設定して下さい。")
                    Exit Sub
                End If

                '   パネル型式が設定されているか
                If txtPanelKatasikiCode.Text.Trim = "" Then
                    Call MsgOut(lblMsgPnl, "ERR", "「パネル型式」を設定して下さい。")
                    Exit Sub
                End If

                ' The maker code comes from sArrMakerName at the combo's index: an entry
                ' "0002,name" gives "0002".
                sPanelMakerCodeAf = Split(CStr(sArrMakerName(cmbPanelMakerName.SelectedIndex)), ",")
                PanelInf.sPanelMaker = sPanelMakerCodeAf(0)

                '   パネル型式が設定されているか
                If txtPanelKatasikiCode.Text.Trim = "" Then
                    '   未設定の場合はエラー
                    Call MsgOut(lblMsgPnl, "ERR", "パネル型式が設定されていません")
                    Exit Sub
                End If
                ' In 変更 mode this text was copied from cmbPanelKatasiki by its
                ' SelectedIndexChanged handler even though the box is disabled; in 新規登録 mode the
                ' user typed it.
                PanelInf.sPanelKata = txtPanelKatasikiCode.Text.Trim

                '       短絡電流温度係数が設定されているか
                If txtTanraku.Text.Trim <> "" Then
                    '       数字に変換できるか
                    If Single.TryParse(txtTanraku.Text, fChk) = True Then
                        ' Each of the four coefficients is required and must parse as a Single. A
                        ' blank box gives the 未設定 error and unparsable text such as "abc" gives
                        ' the 設定エラー error. The first failing field stops the save, and nothing is
                        ' written unless all four pass.
                        PanelInf.fTanraku = CSng(txtTanraku.Text)
                    Else
                        '       設定エラーの場合
                        Call MsgOut(lblMsgPnl, "ERR", "「短絡電流温度係数」設定エラー")
                        Exit Sub
                    End If
                Else
                    '       未設定の場合
                    Call MsgOut(lblMsgPnl, "ERR", "「短絡電流温度係数」未設定")
                    Exit Sub
                End If

                '       開放電圧温度係数が設定されているか
                If txtKaihou.Text.Trim <> "" Then
                    '       数字に変換できるか
                    If Single.TryParse(txtKaihou.Text, fChk) = True Then
                        PanelInf.fKaihou = CSng(txtKaihou.Text)
                    Else
                        '       設定エラーの場合
                        Call MsgOut(lblMsgPnl, "ERR", "「開放電圧温度係数」設定エラー")
                        Exit Sub
                    End If
                Else
                    '       未設定の場合
                    Call MsgOut(lblMsgPnl, "ERR", "「開放電圧温度係数」未設定")
                    Exit Sub
                End If

                '       直列抵抗値が設定されているか
                If txtTyokuretu.Text.Trim <> "" Then
                    '       数字に変換できるか
                    If Single.TryParse(txtTyokuretu.Text, fChk) = True Then
                        PanelInf.fTyokuretu = CSng(txtTyokuretu.Text)
                    Else
                        '       設定エラーの場合
                        Call MsgOut(lblMsgPnl, "ERR", "「直列抵抗値」設定エラー")
                        Exit Sub
                    End If
                Else
                    '       未設定の場合
                    Call MsgOut(lblMsgPnl, "ERR", "「直列抵抗値」未設定")
                    Exit Sub
                End If

                '       曲線因子が設定されているか
                If txtKyokusen.Text.Trim <> "" Then
                    '       数字に変換できるか
                    If Single.TryParse(txtKyokusen.Text, fChk) = True Then
                        PanelInf.fKyokusen = CSng(txtKyokusen.Text)
                    Else
                        '       設定エラーの場合
                        Call MsgOut(lblMsgPnl, "ERR", "「曲線因子」設定エラー")
                        Exit Sub
                    End If
                Else
                    '       未設定の場合
                    Call MsgOut(lblMsgPnl, "ERR", "「曲線因子」未設定")
                    Exit Sub
                End If

                '   データ更新処理
                If objSql.UpdatePanelKatasiki(PanelInf, sErrMsg) Then
                    '       更新OK
                Else
                    '       更新NG
                    Call MsgOut(lblMsgPnl, "ERR", If(sErrMsg <> "", sErrMsg, objSql.ErrMsg))
                    ' A failed write keeps the inputs on screen; the message prefers sErrMsg over
                    ' objSql.ErrMsg.
                    Exit Sub
                End If

            ' Moves one type from the maker in cmbPanelMakerName to the maker in
            ' cmbMakerNameHenkou.
            Case "型式メーカー変更"                                                   '--  型式メーカー変更

                '--  パネル型式が設定されているか
                sPanelKatasiki = (txtPanelKatasikiCode.Text.Trim)
                ' The type comes from the text box, normally filled by choosing it in
                ' cmbPanelKatasiki.
                If sPanelKatasiki = "" Then
                    Call MsgOut(lblMsgPnl, "ERR", "「パネル型式」未設定")
                    Exit Sub
                End If

                '--  変更前のパネルメーカー名称ID及びパネルメーカー名称を取得
                If cmbPanelMakerName.SelectedIndex >= 0 Then
                    ' Source maker: an entry "0002,name" gives code "0002" and name "name"; with
                    ' no selection both stay empty and the check below stops the save.
                    sPanelMakerCodeBf = Split(CStr(sArrMakerName(cmbPanelMakerName.SelectedIndex)), ",")
                    sOrgMakerCode = sPanelMakerCodeBf(0)                                '--  変更前　パネルメーカーコード
                    sPanelMakerBf = sPanelMakerCodeBf(1)                                '--  変更前　パネルメーカー名称
                End If

                '--  変更前パネルメーカー名称が設定されているか
                If sPanelMakerBf = "" Then
                    ' This empty-name test is what catches a source maker that was not chosen.
                    Call MsgOut(lblMsgPnl, "ERR", "「変更前　パネルメーカー名称」未設定")
                    Exit Sub
                End If

                '--  変更後のパネルメーカー名称ID及びパネルメーカー名称を取得
                If cmbMakerNameHenkou.SelectedIndex >= 0 Then
                    ' The target is read from the same shared list, which btnMakerHenkou_Click
                    ' reloaded together with this combo.
                    sPanelMakerCodeAf = Split(CStr(sArrMakerName(cmbMakerNameHenkou.SelectedIndex)), ",")
                    sChangeMakerCode = sPanelMakerCodeAf(0)                             '--  変更後　パネルメーカーコード
                    sPanelMakerAf = sPanelMakerCodeAf(1)                                '--  変更後　パネルメーカー名称
                End If

                '--  変更後パネルメーカー名称が設定されているか
                If sPanelMakerAf = "" Then
                    ' This empty-name test is what catches a target maker that was not chosen.
                    Call MsgOut(lblMsgPnl, "ERR", "「変更後　パネルメーカー名称」未設定")
                    Exit Sub
                End If

                ' Source and target are compared by display name, and equal names are refused.
                If sPanelMakerBf = sPanelMakerAf Then
                    Call MsgOut(lblMsgPnl, "ERR", "変更前・変更後の「パネルメーカー名称」が同じ名称が設定されています。")
                    Exit Sub
                End If

                '--  パネルメーカー変更
                '   確認ダイアログをだす
                sMsg = "パネル型式： " & sPanelKatasiki & " のパネルメーカー名称を" & vbCr & "" & _
                        sPanelMakerBf & " から " & vbCr & sPanelMakerAf & " に変更します。"

                ' Answering No leaves here with every input unchanged.
                If MessageBox.Show(sMsg & vbCr & vbCr & _
                            "よろしいですか？", "パネルメーカー名称　変更確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                    ' The type string and both maker codes are passed. On success the type list
                    ' for the source maker is reloaded, and the moved type no longer appears in
                    ' it.
                    If objSql.ChangePanelMaker(sPanelKatasiki, sOrgMakerCode, sChangeMakerCode) Then
                        '       変更OK
                        cmbPanelMakerName_SelectedIndexChanged(sender, e)
                    Else
                        '   変更処理失敗
                        Call MsgOut(lblMsgPnl, "ERR", "パネル型式 ： " & sPanelKatasiki & " のパネルメーカー名称変更に失敗しました。")
                        Exit Sub
                    End If
                Else
                    ' The mode, inputs and target combo stay as they were, so Save can be pressed
                    ' again.
                    Exit Sub
                End If

            ' Deletes the type named in the text box. A blank box skips the dialog and falls
            ' through to the shared reset and its success message.
            Case "型式削除"                                                   '--  型式削除

                If txtPanelKatasikiCode.Text.Trim <> "" Then
                    '   確認ダイアログをだす
                    If MessageBox.Show(txtPanelKatasikiCode.Text & "　を削除します" & vbCr & vbCr & _
                                "よろしいですか？", "パネル型式　削除確認", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                        ' Only the type string is passed, not the maker code.
                        If objSql.DeletePanelInf(txtPanelKatasikiCode.Text.Trim) Then
                            '   削除OK
                            cmbPanelMakerName_SelectedIndexChanged(sender, e)
                        Else
                            '   削除処理失敗
                            Call MsgOut(lblMsgPnl, "ERR", "パネル型式 ： " & txtPanelKatasikiCode.Text.Trim & " の削除に失敗しました。")
                            Exit Sub
                        End If
                    Else
                        ' Declining keeps the mode and the inputs.
                        Exit Sub
                    End If
                End If

        End Select

        '   型式テキスト、型式詳細情報エリアのクリア
        txtPanelKatasikiCode.Text = ""
        ' The code box is locked again, so only btnSinkiKatasiki_Click reopens it for typing.
        txtPanelKatasikiCode.Enabled = False

        '   型式変更後メーカーコンボのクリア
        cmbMakerNameHenkou.Items.Clear()
        ' The target combo's items are cleared, but sArrMakerName is untouched, so indexes read
        ' from cmbPanelMakerName still resolve.
        cmbMakerNameHenkou.Enabled = False

        '   型式コンボ再セット
        cmbPanelMakerName_SelectedIndexChanged(sender, e)

        '   型式詳細情報のクリア
        txtPanelKatasikiCode.Text = ""
        ' The type list is reloaded just above, a second time for the change and delete paths, and
        ' the inputs are blanked afterwards so a reload with no matching types cannot leave old
        ' values showing.
        txtTanraku.Text = ""
        txtKaihou.Text = ""
        txtTyokuretu.Text = ""
        txtKyokusen.Text = ""

        ' Every mode that reaches the end shows this message and returns the tab to 変更.
        Call MsgOut(lblMsgPnl, "INFO", "パネル型式を登録しました。")
        lblModePanel.Text = "変更"

        objSql = Nothing

    End Sub

    '----------------------------------------------------------
    '   機能        :   パネル情報　閉じるボタンクリック
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub btnPanelClose_Click( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles btnPanelClose.Click

        ' Closes the whole form, the same as btnClose_Click.
        Me.Close()
        Me.Dispose()

    End Sub

    '----------------------------------------------------------
    '   機能        :   画面からテーブルへ設定
    '   返値        :   なし
    '   機能説明    :   「顧客情報」を画面より取得
    '   備考        :   
    '----------------------------------------------------------
    Private Sub SetGamenToTable(ByRef tblKokyaku As KOKYAKU)

        ' Copies the customer inputs into the record the caller passes ByRef; the values are
        ' checked and normalised afterwards in CheckKokyakuData.
        tblKokyaku.sKokyakuNo = txtKokyakuCode.Text                                 '--  顧客番号（将来化）
        tblKokyaku.sKokyakuName = txtKokyakuName.Text                               '--  顧客名称
        tblKokyaku.sKanaName = txtNameKana.Text                                     '--  名称（フリガナ）
        tblKokyaku.sSetti = txtSettibasyo.Text                                      '--  設置場所
        tblKokyaku.sYuubin = txtYuubinbangou.Text                                   '--  郵便番号
        tblKokyaku.sJyuusyo = txtJyuusyo.Text                                       '--  住所
        tblKokyaku.sTel1 = txtTel1.Text                                             '--  電話番号
        tblKokyaku.sTel2 = txtTel2.Text                                             '--  電話番号
        tblKokyaku.sMail = txtMail.Text                                             '--  メールアドレス

        ' cmbMaker is a DropDownList, so non-blank text implies a selection; the stored value is
        ' the maker code looked up in sArrMakerName, not the name shown.
        If cmbMaker.Text.Trim = "" Then
            tblKokyaku.sPanelMaker = ""                                             '--  パネルメーカー（将来化）
        Else
            Dim sPnlMaker() As String
            sPnlMaker = Split(CStr(sArrMakerName(cmbMaker.SelectedIndex)), ",")
            tblKokyaku.sPanelMaker = sPnlMaker(0)                                   '--  パネルメーカー（将来化）
        End If

        ' The type is stored as the displayed text and is not checked against tblPanel.
        tblKokyaku.sPanelKata = cmbKatasiki.Text                                    '--  パネル型式（将来化）
        tblKokyaku.sPawakonMaker = txtPawakon.Text                                  '--  パワコンメーカー
        ' The registration date comes from the read-only box set by btnSinki_Click or by the
        ' loaded record.
        tblKokyaku.sTourokubi = txtTourokubi.Text                                   '--  登録日
        tblKokyaku.sSettibi = txtSettibi.Text                                       '--  設置日

    End Sub

    '----------------------------------------------------------
    '   機能        :   テーブルから画面へ設定
    '   返値        :   なし
    '   機能説明    :   「顧客情報」を画面へセット
    '   備考        :   
    '----------------------------------------------------------
    Private Sub SetTableToGamen(ByVal tblKokyaku As KOKYAKU)


        ' Shows a record on the customer tab. The maker and type are restored by selection, which
        ' also fills the coefficient boxes.
        txtKokyakuCode.Text = tblKokyaku.sKokyakuNo                                 '--  顧客番号（将来化）
        txtKokyakuName.Text = tblKokyaku.sKokyakuName                               '--  顧客名称
        txtNameKana.Text = tblKokyaku.sKanaName                                     '--  名称（フリガナ）
        txtSettibasyo.Text = tblKokyaku.sSetti                                      '--  設置場所
        txtYuubinbangou.Text = tblKokyaku.sYuubin                                   '--  郵便番号
        txtJyuusyo.Text = tblKokyaku.sJyuusyo                                       '--  住所
        txtTel1.Text = tblKokyaku.sTel1                                             '--  電話番号
        txtTel2.Text = tblKokyaku.sTel2                                             '--  電話番号
        txtMail.Text = tblKokyaku.sMail                                             '--  メールアドレス

        ' Linear search for the record's maker code; the first match is selected. If there is no
        ' match, cmbMaker keeps its current selection.
        Dim i As Integer
        Dim sWork As String
        Dim sPnlMaker() As String
        i = 0
        For Each sWork In sArrMakerName
            sPnlMaker = Split(CStr(sArrMakerName(i)), ",")
            If sPnlMaker(0) = tblKokyaku.sPanelMaker Then
                ' Changing SelectedIndex raises cmbMaker_SelectedIndexChanged, which loads this
                ' maker's types into cmbKatasiki and tblPanel before the type is set below.
                cmbMaker.SelectedIndex = i
                Exit For
            End If
            i += 1
        Next

        ' On a DropDownList, setting Text selects a matching item, which raises
        ' cmbKatasiki_SelectedIndexChanged and fills the coefficients. A type missing from the
        ' current maker's list leaves the text blank.
        cmbKatasiki.Text = tblKokyaku.sPanelKata                                    '--  パネル型式（将来化）
        ' A stored type that did not match gives this warning. Example: a record with maker "0003"
        ' and a type that has since moved to another maker finds no item in maker 0003's list.
        If Trim(tblKokyaku.sPanelKata) <> "" And cmbKatasiki.Text.Trim = "" Then
            '   該当なしの場合
            Call MsgOut(lblMsgKok, "ERR", "[" & tblKokyaku.sPanelKata & "] の「パネルメーカー」が変更されている可能性があります。要確認")
        End If

        txtPawakon.Text = tblKokyaku.sPawakonMaker                                  '--  パワコンメーカー
        txtTourokubi.Text = tblKokyaku.sTourokubi                                   '--  登録日
        txtSettibi.Text = tblKokyaku.sSettibi                                       '--  設置日

    End Sub

    '----------------------------------------------------------
    '   機能        :   顧客テーブル初期化
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub ClearKokyakuTable(ByRef tblKokyaku As KOKYAKU)

        ' Blanks every field of the caller's record, which is passed ByRef so the change is
        ' visible to the caller.
        tblKokyaku.sKokyakuNo = ""                              '--  顧客番号（将来化）
        tblKokyaku.sKokyakuName = ""                            '--  顧客名称
        tblKokyaku.sKanaName = ""                               '--  名称（フリガナ）
        tblKokyaku.sSetti = ""                                  '--  設置場所
        tblKokyaku.sYuubin = ""                                 '--  郵便番号
        tblKokyaku.sJyuusyo = ""                                '--  住所
        tblKokyaku.sTel1 = ""                                   '--  電話番号
        tblKokyaku.sTel2 = ""                                   '--  電話番号
        tblKokyaku.sMail = ""                                   '--  メールアドレス
        '   パネルメーカー（将来化）
        '   パネル型式（将来化）
        tblKokyaku.sPanelMaker = ""
        tblKokyaku.sPanelKata = ""
        tblKokyaku.sPawakonMaker = ""                           '--  パワコンメーカー
        tblKokyaku.sTourokubi = ""                              '--  登録日
        tblKokyaku.sSettibi = ""                                '--  設置日

        ' The maker combo is reloaded with no selection, and the type list and coefficient boxes
        ' are emptied; SetTableToGamen on a cleared record then finds no maker to select, assuming
        ' no maker code is blank.
        sArrMakerName.Clear()
        Call SetPanelMakerCombo(cmbMaker)                   '--  パネルメーカー
        cmbKatasiki.Items.Clear()                               '--  パネル型式（型式）
        txtTanrakuKok.Text = ""                                 '--  パネル情報（短絡電流温度係数）
        txtKaihouKok.Text = ""                                  '--  パネル情報（開放電圧温度係数）
        txtTyokuretuKok.Text = ""                               '--  パネル情報（直列抵抗値）
        txtKyokusenKok.Text = ""                                '--  パネル情報（曲線因子）

    End Sub

    '----------------------------------------------------------
    '   機能        :   「顧客情報」画面入力エリアの入力チェック
    '   返値        :   TRUE  ： 問題なし
    '               :   FALSE ： 問題あり
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Function CheckKokyakuData( _
                        ByRef tblKokyaku As KOKYAKU _
                        ) As Boolean

        ' Returns True only if every check passes. Fields are normalised in place in the ByRef
        ' record, so values already rewritten stay rewritten even if a later check fails.
        Dim sWork As String
        Dim i As Integer
        Dim bResult As Boolean
        Dim dt As Date

        '   初期処理
        bResult = False

        '   顧客番号の設定がされているか
        If tblKokyaku.sKokyakuNo.Trim = "" Then
            '   常に採番した顧客番号がセットされているので、ここをチェックしてもエラーになることはない！！
            Call MsgOut(lblMsgKok, "ERR", "「顧客番号」設定エラー")
            ' The code is assigned by btnSinki_Click or comes from a loaded record, so this test
            ' stops only a save with a blank code box.
            Exit Function
        End If

        '   顧客名称の設定がされているか
        If tblKokyaku.sKokyakuName.Trim = "" Then
            '   未設定の場合はエラー
            Call MsgOut(lblMsgKok, "ERR", "「顧客名称」が設定されていません。")
            Exit Function
        End If

        '   顧客名称（フリガナ）の設定がされているか
        If tblKokyaku.sKanaName.Trim = "" Then
            '   未設定の場合はエラー
            Call MsgOut(lblMsgKok, "ERR", "「名称（ﾌﾘｶﾞﾅ）」が設定されていません。")
            Exit Function
        End If

        '   顧客名称（フリガナ）が全角カナになっているか
        sWork = StrConv(tblKokyaku.sKanaName, VbStrConv.Narrow) '   全角→半角
        ' The kana is narrowed and upper-cased before testing. Full-width kana becomes half-width,
        ' a voiced kana becomes two characters (both within the kana range), and lower-case Latin
        ' letters become capitals.
        sWork = sWork.ToUpper                                   '   半角大文字を変換
        '--  半角文字に
        If sWork.Substring(0, 1) = " " Then
            ' The earlier Trim test guarantees at least one non-space character, so Substring(0,
            ' 1) always exists. A leading full-width space narrows to " " and is caught here.
            Call MsgOut(lblMsgKok, "ERR", "「名称（ﾌﾘｶﾞﾅ）」の先頭にスペースが設定されています。")
            Exit Function

        Else
            For i = 0 To sWork.Length - 1
                ' Each character must be half-width katakana between "ｦ" and "ﾟ", A to Z, 0 to 9,
                ' or a space. For example "ｱｲｳ abc" becomes "ｱｲｳ ABC" and passes, while a "-" is
                ' rejected and shown after the ">".
                If (sWork.Substring(i, 1) < "ｦ" Or sWork.Substring(i, 1) > "ﾟ") And _
                   (sWork.Substring(i, 1) < "A" Or sWork.Substring(i, 1) > "Z") And _
                   (sWork.Substring(i, 1) < "0" Or sWork.Substring(i, 1) > "9") And _
                   (sWork.Substring(i, 1) <> " ") Then
                    Call MsgOut(lblMsgKok, "ERR", "「名称（ﾌﾘｶﾞﾅ）」に不当な文字が設定されています。>" & sWork.Substring(i, 1))
                    Exit Function
                End If
            Next
            ' The narrowed, upper-cased form replaces what was typed, so that is what
            ' UpdateKokyaku stores.
            tblKokyaku.sKanaName = sWork
        End If

        '   設置日の項目チェック
        If tblKokyaku.sSettibi.Trim <> "" Then
            '   未設定でない場合は、入力内容をチェック
            If DateTime.TryParse(tblKokyaku.sSettibi, dt) = False Then
                '--  日付型に変換できない場合はエラー
                Call MsgOut(lblMsgKok, "ERR", "「設置日」は、 「YYYY/MM/DD」の形式で設定して下さい。")
                ' The installation date is optional. It must parse as a date in the current
                ' culture, and on success it is rewritten as zero-padded yyyy/MM/dd.
                Exit Function

            Else
                '   続けて処理
                tblKokyaku.sSettibi = dt.ToString("yyyy/MM/dd")
            End If
        End If

        '   郵便番号の項目チェック
        If tblKokyaku.sYuubin.Trim <> "" Then
            '   未設定でない場合は、入力内容をチェック
            sWork = StrConv(tblKokyaku.sYuubin, VbStrConv.Narrow)

            '--  数字以外ならエラー
            For i = 0 To sWork.Length - 1
                ' After narrowing, only 0 to 9 is accepted, so separators such as "-" are refused;
                ' full-width digits such as "１２３" narrow to "123" and pass.
                If sWork.Substring(i, 1) < "0" Or sWork.Substring(i, 1) > "9" Then
                    '   該当なしの場合
                    Call MsgOut(lblMsgKok, "ERR", "「郵便番号」に数字以外が設定されています。>" & sWork.Substring(i, 1))
                    Exit Function
                End If
            Next
            ' The narrowed digits replace the input.
            tblKokyaku.sYuubin = sWork

        End If

        '   電話番号１の項目チェック
        If tblKokyaku.sTel1.Trim <> "" Then
            '   未設定でない場合は、入力内容をチェック
            sWork = StrConv(tblKokyaku.sTel1, VbStrConv.Narrow)

            '--  数字以外ならエラー
            For i = 0 To sWork.Length - 1
                ' Same digits-only rule as the postal code: "１２３４" passes as "1234", and "12-34"
                ' stops at "-".
                If sWork.Substring(i, 1) < "0" Or sWork.Substring(i, 1) > "9" Then
                    '   該当なしの場合
                    Call MsgOut(lblMsgKok, "ERR", "「電話番号１」に数字以外が設定されています。>" & sWork.Substring(i, 1))
                    Exit Function
                End If
            Next
            ' The narrowed digits replace the input.
            tblKokyaku.sTel1 = sWork

        End If

        '   電話番号２の項目チェック
        If tblKokyaku.sTel2.Trim <> "" Then
            '   未設定でない場合は、入力内容をチェック
            sWork = StrConv(tblKokyaku.sTel2, VbStrConv.Narrow)

            '--  数字以外ならエラー
            For i = 0 To sWork.Length - 1
                ' Same digits-only rule as telephone 1.
                If sWork.Substring(i, 1) < "0" Or sWork.Substring(i, 1) > "9" Then
                    '   該当なしの場合
                    Call MsgOut(lblMsgKok, "ERR", "「電話番号２」に数字以外が設定されています。>" & sWork.Substring(i, 1))
                    Exit Function
                End If
            Next
            ' The narrowed digits replace the input.
            tblKokyaku.sTel2 = sWork

        End If

        '   メールアドレスの項目チェック
        If tblKokyaku.sMail.Trim <> "" Then
            '   未設定でない場合は、入力内容をチェック
            sWork = StrConv(tblKokyaku.sMail, VbStrConv.Narrow)

            '--  ASCII文字以外ならエラー
            For i = 0 To sWork.Length - 1
                ' Each character must lie between "!" and "~", the printable ASCII range without
                ' space. Spaces and non-ASCII characters are refused; the overall address format
                ' is not checked.
                If sWork.Substring(i, 1) < "!" Or sWork.Substring(i, 1) > "~" Then
                    '   該当なしの場合
                    Call MsgOut(lblMsgKok, "ERR", "「メールアドレス」に不当な文字が設定されています。>" & sWork.Substring(i, 1))
                    Exit Function
                End If
            Next
            ' The narrowed form replaces the input.
            tblKokyaku.sMail = sWork

        End If

        ' Reached only when every check has passed.
        bResult = True

        Return bResult

    End Function

    '----------------------------------------------------------
    '   機能        :   タブコントロールの選択タブ変更時
    '   返値        :   なし
    '   機能説明    :   タブ選択時の画面クリアを行う
    '   備考        :   
    '----------------------------------------------------------
    Private Sub TabMaintenance_SelectedIndexChanged( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles TabMaintenance.SelectedIndexChanged

        Dim Tab As TabControl = CType(sender, TabControl)

        '   画面クリア
        Select Case Tab.SelectedIndex
            Case 0                  '   「顧客情報」タブを選択

            Case 1                  '   「パネル情報」タブを選択
        End Select

    End Sub

    '----------------------------------------------------------
    '   機能        :   パネルメーカー一覧（全メーカー）をロード
    '   返値        :   TRUE  ： 取得OK
    '               :   FALSE ： 取得NG
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Function SetPanelMakerList( _
                        ByVal lstMakerName As ListBox _
                        ) As Boolean

        ' Fills a ListBox with maker names from a fresh sArrMakerName. It returns True only when
        ' at least one entry was added, because bResult is set inside the loop.
        Dim objSql As New clsSqlmdl
        Dim i As Integer
        Dim sWork As String

        '   初期処理
        Dim sPanelMakerCode As String = "0000"
        Dim bResult As Boolean = False
        Dim sPanelMakerName() As String

        '--  パネルメーカーコンボクリア
        lstMakerName.Items.Clear()

        ' sArrMakerName is passed for clsSqlmdl to fill; callers clear it first, so the list and
        ' the ListBox line up from index 0.
        If objSql.SetPanelMakerName(sArrMakerName) Then
            '--  パネルメーカー名称一覧取得OK
            i = 0
            For Each sWork In sArrMakerName
                sPanelMakerName = Split(CStr(sArrMakerName(i)), ",")
                ' Only the name is shown; lstPanelMakerName_SelectedIndexChanged recovers the code
                ' from sArrMakerName at the same index.
                lstMakerName.Items.Add(sPanelMakerName(1))
                sPanelMakerCode = sPanelMakerName(0)
                i += 1
                bResult = True
            Next

        Else
            '--  パネルメーカー名称一覧取得NG
        End If
        objSql = Nothing

        ' False on a failed query or an empty list; btnSaveMaker_Click then leaves the code and
        ' name boxes as they were.
        Return bResult

    End Function

    '----------------------------------------------------------
    '   機能        :   パネルメーカー一覧から選択時の処理
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub lstPanelMakerName_SelectedIndexChanged( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles lstPanelMakerName.SelectedIndexChanged

        Dim sPanelMakerName() As String

        '   選択なしの場合は、処理を行わない
        If lstPanelMakerName.SelectedIndex < 0 Then
            ' Clearing or reloading the list can leave no selection, and that case returns before
            ' sArrMakerName is indexed.
            Exit Sub
        End If

        ' An entry "0005,name" puts "0005" in the code box and "name" in the editable name box for
        ' renaming.
        sPanelMakerName = Split(CStr(sArrMakerName(lstPanelMakerName.SelectedIndex)), ",")
        txtPanelMakerCode.Text = sPanelMakerName(0)
        txtPanelMakerName.Text = sPanelMakerName(1)

    End Sub

    '----------------------------------------------------------
    '   機能        :   パネルメーカー名称コンボボックスの設定
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub SetPanelMakerCombo( _
                        ByVal cmbMakerName As ComboBox _
                        )

        ' Fills a maker ComboBox from sArrMakerName, which the caller is expected to have cleared;
        ' items are added in list order.
        Dim objSql As New clsSqlmdl
        Dim i As Integer
        Dim sWork As String

        '   初期処理
        Dim sPanelMakerCode As String = "0000"
        Dim sPanelMakerName() As String

        '--  パネルメーカーコンボクリア
        cmbMakerName.DropDownStyle = ComboBoxStyle.DropDownList
        cmbMakerName.Items.Clear()

        If objSql.SetPanelMakerName(sArrMakerName) Then
            '--  パネルメーカー名称一覧取得OK
            i = 0
            For Each sWork In sArrMakerName
                sPanelMakerName = Split(CStr(sArrMakerName(i)), ",")
                ' Only the name is shown; the code is found again by index when the selection is
                ' read.
                cmbMakerName.Items.Add(sPanelMakerName(1))
                i += 1
            Next

        Else
            '--  パネルメーカー名称一覧取得NG
            '--  現在はなし
        End If
        ' On a failed query the combo is left empty with no selection.
        objSql = Nothing


    End Sub

    '----------------------------------------------------------
    '   機能        :   パネルメーカー選択時
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub cmbPanelMakerName_SelectedIndexChanged( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles cmbPanelMakerName.SelectedIndexChanged

        ' Panel-tab twin of cmbMaker_SelectedIndexChanged, filling tblPanelKata and
        ' cmbPanelKatasiki. btnSaveKatasiki_Click also calls it directly to refresh the list after
        ' a change.
        Dim objSql As New clsSqlmdl
        Dim i As Integer
        Dim sPnlMaker = ""
        Dim sPanelMakerCode() As String

        '   初期処理
        cmbPanelKatasiki.DropDownStyle = ComboBoxStyle.DropDownList
        ' Clearing removes the type selection; cmbPanelKatasiki_SelectedIndexChanged then copies
        ' the empty text into the type code box.
        cmbPanelKatasiki.Items.Clear()

        '   パネルメーカー一覧が取得あるか
        If sArrMakerName.Count < 0 Then
            Exit Sub
        End If

        ' Reset to one element so types from the previous maker are not kept.
        ReDim tblPanelKata(0)

        '   選択されたパネルメーカーの型式一覧をセット
        If cmbPanelMakerName.SelectedIndex >= 0 Then
            ' The maker code comes from sArrMakerName at the combo index, element 0 of the
            ' "code,name" entry.
            sPanelMakerCode = Split(CStr(sArrMakerName(cmbPanelMakerName.SelectedIndex)), ",")
            sPnlMaker = sPanelMakerCode(0)

            '   テーブル読み込み
            If objSql.GetPanelInf(sPnlMaker, tblPanelKata, tblPanelKataCnt) Then
                '   型式一覧ロード
                For i = 0 To tblPanelKataCnt - 1
                    ' Item i of cmbPanelKatasiki corresponds to tblPanelKata(i).
                    cmbPanelKatasiki.Items.Add(tblPanelKata(i).sPanelKata)
                Next

            Else
                '   型式一覧ゼロ
                cmbPanelKatasiki.Items.Clear()
                ' When the maker has no types, or the query fails, the type and coefficient inputs
                ' are blanked as well.
                txtPanelKatasikiCode.Text = ""
                txtTanraku.Text = ""
                txtKaihou.Text = ""
                txtTyokuretu.Text = ""
                txtKyokusen.Text = ""

            End If
        End If
        objSql = Nothing


    End Sub

    '----------------------------------------------------------
    '   機能        :   パネル型式　コンボボックスより選択時
    '   返値        :   なし
    '   機能説明    :   
    '   備考        :   
    '----------------------------------------------------------
    Private Sub cmbPanelKatasiki_SelectedIndexChanged( _
                        ByVal sender As System.Object, _
                        ByVal e As System.EventArgs _
                        ) Handles cmbPanelKatasiki.SelectedIndexChanged

        ' Shows the chosen type's code and coefficients in the panel-tab inputs for editing or
        ' deletion.
        Dim idx As Integer

        '   直接入力された場合は、処理を行わない
        idx = cmbPanelKatasiki.SelectedIndex

        '   先に「パネル型式」を設定
        txtPanelKatasikiCode.Text = cmbPanelKatasiki.Text

        '   パネル型式の詳細情報をセット
        If idx < 0 Or idx > tblPanelKataCnt Then
            ' The type code box is updated before this guard, so a lost selection (text "") also
            ' blanks it; the coefficients are left as they were.
            Exit Sub
        End If

        ' NaN coefficients are skipped, keeping each box's earlier text, and the same rule holds
        ' for the other three fields.
        If Not Single.IsNaN(tblPanelKata(idx).fTanraku) Then
            txtTanraku.Text = CStr(tblPanelKata(idx).fTanraku)
        End If
        If Not Single.IsNaN(tblPanelKata(idx).fKaihou) Then
            txtKaihou.Text = CStr(tblPanelKata(idx).fKaihou)
        End If
        If Not Single.IsNaN(tblPanelKata(idx).fTyokuretu) Then
            txtTyokuretu.Text = CStr(tblPanelKata(idx).fTyokuretu)
        End If
        If Not Single.IsNaN(tblPanelKata(idx).fKyokusen) Then
            txtKyokusen.Text = CStr(tblPanelKata(idx).fKyokusen)
        End If

    End Sub

    '----------------------------------------------------------
    '   機能        :   メッセージ出力処理
    '   返値        :   なし
    '   機能説明    :   パラメータに渡されたモードによりメッセージの色を変え
    '               :   出力する
    '   備考        :   
    '----------------------------------------------------------
    Private Sub MsgOut( _
                        ByVal objMsg As Label, _
                        ByVal sMode As String, _
                        ByVal sMsg As String _
                        )

        ' Sets the colour by mode: ERR red, INFO blue, anything else black. The text is always
        ' replaced, so an INFO call with "" clears the label.
        Select Case sMode
            Case "ERR"
                objMsg.ForeColor = Color.Red

            Case "INFO"
                objMsg.ForeColor = Color.Blue

            Case Else
                objMsg.ForeColor = Color.Black
        End Select

        '   メッセージ出力
        objMsg.Text = sMsg

    End Sub


End Class
