' Customer and panel maintenance (frmMaintenance) against the SQL Server stand-in, through the
' form's handlers; where a handler asks for confirmation, through the clsSqlmdl call it makes.
Public Class MaintenanceTests

    ''' <summary>
    ''' Shared by the constructor, the helpers and the checks made after each form closes.
    ''' </summary>
    Private ReadOnly sql As clsSqlmdl

    Public Sub New()
        UseEmptyDatabase()
        sql = New clsSqlmdl
    End Sub

    ''' <summary>
    ''' KATA-2 carries -1 as its open-circuit coefficient; a later test expects it to be shown as
    ''' "-1".
    ''' </summary>
    Private Sub TwoMakersWithModels()
        sql.UpdatePanelMaker("0001", "A社", "")
        sql.UpdatePanelMaker("0002", "B社", "")
        sql.UpdatePanelKatasiki(New clsDefine.PANEL With {.sPanelKata = "KATA-1", .sPanelMaker = "0001", .fTanraku = 0.05, .fKaihou = 0.3, .fTyokuretu = 0.2, .fKyokusen = 0.75}, "")
        sql.UpdatePanelKatasiki(New clsDefine.PANEL With {.sPanelKata = "KATA-2", .sPanelMaker = "0002", .fTanraku = 0.06, .fKaihou = -1, .fTyokuretu = 0.1, .fKyokusen = 0.8}, "")
    End Sub

    ''' <summary>
    ''' Fills the name with full-width kana and full-width postal digits; the check after saving
    ''' finds half-width "ﾔﾏﾀﾞ ﾀﾛｳ" and "1000001", so both are converted on save. Returns the code
    ''' the New button assigned.
    ''' </summary>
    Private Function NewCustomerOnScreen(f As frmMaintenance) As String
        Click(f, "btnSinki_Click")
        f.txtKokyakuName.Text = "山田太郎"
        f.txtNameKana.Text = "ヤマダ　タロウ"
        f.txtYuubinbangou.Text = "１０００００１"
        Return f.txtKokyakuCode.Text
    End Function

    <Fact>
    Public Sub NewCustomer_SavedWithChosenMakerAndModel()
        TwoMakersWithModels()
        ' With customer 0007 already present, the screen's next code is 0008.
        sql.UpdateKokyaku(NewKokyaku("0007", "既存", "ｷｿﾝ"), "")
        Using f As New frmMaintenance()
            f.Show()
            ' The customer list dialog opens and is released once closed.
            Assert.True(ClosingTheFormItOpens(Sub() Click(f, "btnKokyaku_Click")).IsDisposed)
            Assert.Equal("0008", NewCustomerOnScreen(f))
            Assert.Equal(Today.ToString("yyyy/MM/dd"), f.txtTourokubi.Text)
            ' Index 1 is B社, so only KATA-2 is offered, and choosing it copies that model's
            ' coefficients 0.06 and 0.8 into the customer tab.
            f.cmbMaker.SelectedIndex = 1
            Assert.Equal({"KATA-2"}, f.cmbKatasiki.Items.Cast(Of String)())
            f.cmbKatasiki.SelectedIndex = 0
            Assert.Equal("0.06", f.txtTanrakuKok.Text)
            Assert.Equal("0.8", f.txtKyokusenKok.Text)
            Click(f, "btnSave_Click")
            Assert.Equal("顧客情報を登録しました。", f.lblMsgKok.Text)
        End Using
        ' Read back through GetKokyakuInf after the form is disposed, to check what the save
        ' actually wrote.
        Dim k As New clsDefine.KOKYAKU With {.sKokyakuNo = "0008"}
        Assert.True(sql.GetKokyakuInf(k))
        Assert.Equal("山田太郎", k.sKokyakuName)
        Assert.Equal("ﾔﾏﾀﾞ ﾀﾛｳ", k.sKanaName)
        Assert.Equal("1000001", k.sYuubin)
        Assert.Equal("0002", k.sPanelMaker)
        Assert.Equal("KATA-2", k.sPanelKata)
    End Sub

    <Fact>
    Public Sub InputMistakes_RefusedWithTheirMessageAndNothingSaved()
        Using f As New frmMaintenance()
            f.Show()
            ' Three mistakes, each refused with its own message: a non-digit in the postal code
            ' (the message names the character "A"), a name of only a space, and hiragana in the
            ' kana field.
            NewCustomerOnScreen(f)
            f.txtYuubinbangou.Text = "100A001"
            Click(f, "btnSave_Click")
            Assert.Equal("「郵便番号」に数字以外が設定されています。>A", f.lblMsgKok.Text)
            f.txtYuubinbangou.Text = ""
            f.txtKokyakuName.Text = " "
            Click(f, "btnSave_Click")
            Assert.Equal("「顧客名称」が設定されていません。", f.lblMsgKok.Text)
            f.txtKokyakuName.Text = "山田"
            f.txtNameKana.Text = "やまだ"
            Click(f, "btnSave_Click")
            Assert.StartsWith("「名称（ﾌﾘｶﾞﾅ）」に不当な文字が設定されています。", f.lblMsgKok.Text)
        End Using
        ' After all three refusals, the customer table is still empty.
        Assert.Equal(0, Query("SELECT * FROM M_顧客情報").Rows.Count)
    End Sub

    <Fact>
    Public Sub Delete_RefusedWhileMeasurementsAreAssigned()
        ' Customer 0001 has a registered measurement, so choosing Delete and then Save is refused,
        ' and the row stays.
        sql.UpdateKokyaku(NewKokyaku("0001", "山田", "ﾔﾏﾀﾞ"), "")
        PutCsv("CSV", "20261201", "1000VA01.CSV")
        sql.MakeKeisokuKanriData("0001", "20261201", "1000VA01.CSV")
        Using f As New frmMaintenance()
            f.Show()
            f.txtKokyakuCode.Text = "0001"
            Click(f, "btnDelete_Click")
            Click(f, "btnSave_Click")
            Assert.Equal("「計測情報」 に割り当てられています。 「割当解除」 を行ってください。", f.lblMsgKok.Text)
        End Using
        Assert.Equal(1, Query("SELECT * FROM M_顧客情報").Rows.Count)
    End Sub

    <Fact>
    Public Sub PanelMakerAndModel_RegisteredChangedMovedAndDeleted()
        Using f As New frmMaintenance()
            f.Show()
            ' On the panel tab, two makers are saved by name. Saving a third with the same name as
            ' A社 is refused, and the list keeps only the two.
            Click(f, "btnPanelIchiran_Click")
            For Each name In {"A社", "B社"}
                Click(f, "btnSinkiMaker_Click")
                f.txtPanelMakerName.Text = name
                Click(f, "btnSaveMaker_Click")
                Assert.Equal("パネルメーカー名称を登録しました。", f.lblMsgPnl.Text)
            Next
            Click(f, "btnSinkiMaker_Click")
            f.txtPanelMakerName.Text = "A社"
            Click(f, "btnSaveMaker_Click")
            Assert.Equal("既に登録済です", f.lblMsgPnl.Text)
            Assert.Equal({"A社", "B社"}, f.lstPanelMakerName.Items.Cast(Of String)())

            ' A non-numeric open-circuit coefficient is refused with a message naming that field;
            ' once corrected, the model is saved.
            f.cmbPanelMakerName.SelectedIndex = 0
            Click(f, "btnSinkiKatasiki_Click")
            f.txtPanelKatasikiCode.Text = "KATA-1"
            f.txtTanraku.Text = "0.05"
            f.txtKaihou.Text = "abc"
            f.txtTyokuretu.Text = "0.2"
            f.txtKyokusen.Text = "0.75"
            Click(f, "btnSaveKatasiki_Click")
            Assert.Equal("「開放電圧温度係数」設定エラー", f.lblMsgPnl.Text)
            f.txtKaihou.Text = "0.3"
            Click(f, "btnSaveKatasiki_Click")
            Assert.Equal("パネル型式を登録しました。", f.lblMsgPnl.Text)

            ' Picking the maker and model again reloads the fields. Saving 0.35 then updates the
            ' existing KATA-1 row instead of adding one.
            f.cmbPanelMakerName.SelectedIndex = 0
            f.cmbPanelKatasiki.SelectedIndex = 0
            Assert.Equal("0.3", f.txtKaihou.Text)
            f.txtKaihou.Text = "0.35"
            Click(f, "btnSaveKatasiki_Click")
        End Using
        Dim p As New clsDefine.PANEL
        Assert.True(sql.GetPanelInfKatasiki("KATA-1", p))
        Assert.Equal(0.35F, p.fKaihou)
        Assert.Equal("0001", p.sPanelMaker)

        ' ChangePanelMaker moves the model from maker 0001 to 0002, and DeletePanelInf removes it,
        ' leaving the panel table empty.
        Assert.True(sql.ChangePanelMaker("KATA-1", "0001", "0002"))
        Assert.True(sql.GetPanelInfKatasiki("KATA-1", p))
        Assert.Equal("0002", p.sPanelMaker)
        Assert.True(sql.DeletePanelInf("KATA-1"))
        Assert.Equal(0, Query("SELECT * FROM M_パネル情報").Rows.Count)
    End Sub

    <Fact>
    Public Sub EachTab_ShowsItsOwnMakersTypeWithEveryCoefficientThatIsSet()
        TwoMakersWithModels()
        ' KATA-3 is a second model under 0001 with a negative short-circuit coefficient.
        sql.UpdatePanelKatasiki(New clsDefine.PANEL With {.sPanelKata = "KATA-3", .sPanelMaker = "0001", .fTanraku = -0.1, .fKaihou = 0.2, .fTyokuretu = 0.3, .fKyokusen = 0.9}, "")
        Using f As New frmMaintenance()
            f.Show()
            NewCustomerOnScreen(f)
            ' The customer tab picks maker 0001 and the panel tab picks maker 0002. Each tab's
            ' model list follows its own maker: KATA-3 is found on the customer tab, while the
            ' panel tab's first model is KATA-2 with its -1.
            f.cmbMaker.SelectedIndex = 0
            Click(f, "btnPanelIchiran_Click")
            f.cmbPanelMakerName.SelectedIndex = 1
            f.cmbKatasiki.SelectedIndex = f.cmbKatasiki.Items.IndexOf("KATA-3")
            Assert.Equal("-0.1", f.txtTanrakuKok.Text)
            Assert.Equal("0.2", f.txtKaihouKok.Text)
            Assert.Equal("0.9", f.txtKyokusenKok.Text)
            f.cmbKatasiki.SelectedIndex = -1
            f.cmbPanelKatasiki.SelectedIndex = 0
            Assert.Equal("-1", f.txtKaihou.Text)
            f.cmbPanelKatasiki.SelectedIndex = -1
        End Using
    End Sub

    <Fact>
    Public Sub DeclinedOrFailedSaves_AreNotReportedAsDone()
        TwoMakersWithModels()
        Using f As New frmMaintenance()
            f.Show()
            Click(f, "btnPanelIchiran_Click")
            f.cmbPanelMakerName.SelectedIndex = 0
            f.cmbPanelKatasiki.SelectedIndex = 0
            ' Choosing Delete and then answering No to the confirmation must leave the panel
            ' message empty.
            Click(f, "btnKatasikiSakujyo_Click")
            AnsweringMessageBoxes(DialogResult.No, Sub() Click(f, "btnSaveKatasiki_Click"))
            Assert.Equal("", f.lblMsgPnl.Text)

            ' With the model table dropped, saving a new model reports the database error. The
            ' customer save below fails the same way once its table is dropped.
            Execute("TRACE_PC", "DROP TABLE M_パネル情報")
            Click(f, "btnSinkiKatasiki_Click")
            f.txtPanelKatasikiCode.Text = "KATA-9"
            For Each box In {f.txtTanraku, f.txtKaihou, f.txtTyokuretu, f.txtKyokusen}
                box.Text = "0.1"
            Next
            Click(f, "btnSaveKatasiki_Click")
            Assert.StartsWith("ＤＢ接続時エラー発生", f.lblMsgPnl.Text)

            NewCustomerOnScreen(f)
            Execute("TRACE_PC", "DROP TABLE M_顧客情報")
            Click(f, "btnSave_Click")
            Assert.StartsWith("ＤＢ接続時エラー発生", f.lblMsgKok.Text)
        End Using
        ' The makers' table was untouched, so maker 0001 is still there.
        Assert.Equal(1, Query("SELECT * FROM M_パネルメーカー WHERE パネルメーカーコード = '0001'").Rows.Count)
    End Sub

End Class
