' Assigning measurements to customers (frmWariate) through the form's handlers.
Public Class WariateTests

    ''' <summary>
    ''' Resets the database, adds customers 0001 and 0002, and places two data files both in CSV\
    ''' and in UNKNOWN\.
    ''' </summary>
    Public Sub New()
        UseEmptyDatabase()
        Dim sql As New clsSqlmdl
        sql.UpdateKokyaku(NewKokyaku("0001", "山田", "ﾔﾏﾀﾞ"), "")
        sql.UpdateKokyaku(NewKokyaku("0002", "鈴木", "ｽｽﾞｷ"), "")
        ' As the SD import leaves them: in CSV\ and, not yet registered, in UNKNOWN\.
        For Each f In {Tuple.Create("20261201", "1000VA01.CSV"), Tuple.Create("20261202", "1100P101.CSV")}
            PutCsv("CSV", f.Item1, f.Item2)
            PutCsv("UNKNOWN", f.Item1, f.Item2)
        Next
    End Sub

    ''' <summary>
    ''' Only types the customer code and name; the list fills when btnDisp_Click is called.
    ''' </summary>
    Private Function OpenFor(code As String, name As String) As frmWariate
        Dim f As New frmWariate()
        f.Show()
        f.txtKNo.Text = code
        f.txtName.Text = name
        Return f
    End Function

    <Fact>
    Public Sub TickedFiles_AreRegisteredWithTheirBytesAndLeaveUnknown()
        Using f = OpenFor("0001", "山田")
            Assert.True(ClosingTheFormItOpens(Sub() Click(f, "btnKokyaku_Click")).IsDisposed)
            Click(f, "btnDisp_Click")
            ' Measurement days are listed newest first.
            Assert.Equal({"20261202", "20261201"}, f.GridIchiran.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(2).Value)))
            Click(f, "btnAllSelect_Click")
            ' Assigning every ticked file registers both and empties the list.
            Click(f, "btnAction_Click")
            Assert.Equal("顧客割当が完了しました。", f.lblMsg.Text)
            Assert.Equal(0, f.GridIchiran.RowCount)
        End Using
        ' Ordered by day: row 0 is the VA file with kind "VA", and row 1 holds the P1 file's exact
        ' bytes.
        Dim rows = Query("SELECT 顧客番号, 計測日, ファイル名称, ＣＳＶファイル, 種別 FROM T_計測管理 ORDER BY 計測日").Rows
        Assert.Equal(2, rows.Count)
        Assert.Equal("0001", rows(0)("顧客番号"))
        Assert.Equal("VA", rows(0)("種別"))
        Assert.Equal(File.ReadAllBytes(Path.Combine(RepoRoot, "tests", "data", "1100P101.CSV")), rows(1)("ＣＳＶファイル"))
        ' The 20261201 day folder is gone as a whole; for 20261202, only the file's absence is
        ' checked.
        Assert.False(Directory.Exists(Path.Combine(AppRoot, "UNKNOWN", "20261201")))
        Assert.False(File.Exists(Path.Combine(AppRoot, "UNKNOWN", "20261202", "1100P101.CSV")))
    End Sub

    <Fact>
    Public Sub FileOfAnotherCustomer_IsRefusedWithItsMessage()
        ' The VA file is already registered to customer 0002, so assigning it to 0001 is refused.
        ' The message names 鈴木, and no row is added.
        Assert.True(New clsSqlmdl().MakeKeisokuKanriData("0002", "20261201", "1000VA01.CSV"))
        Using f = OpenFor("0001", "山田")
            Click(f, "btnDisp_Click")
            Click(f, "btnAllSelect_Click")
            Click(f, "btnAction_Click")
            Assert.Equal("20261201\1000VA01.CSV は、鈴木 で既に登録されています。", f.lblMsg.Text)
        End Using
        Assert.Equal(1, Query("SELECT * FROM T_計測管理").Rows.Count)
    End Sub

    <Fact>
    Public Sub Undo_DeletesTheRowsAndPutsTheFilesBackInUnknown()
        ' UNKNOWN\ is removed, so undoing must recreate the day folder.
        Directory.Delete(Path.Combine(AppRoot, "UNKNOWN"), True)
        Dim sql As New clsSqlmdl
        sql.MakeKeisokuKanriData("0001", "20261201", "1000VA01.CSV")
        sql.MakeKeisokuKanriData("0001", "20261202", "1100P101.CSV")
        Using f = OpenFor("0001", "山田")
            f.rdoKaijyo.Checked = True
            Click(f, "btnDisp_Click")
            Assert.Equal(2, f.GridIchiran.RowCount)
            ' Ticks the checkbox cell in column 1 of row 0; the remaining row shows this undoes
            ' the 20261201 measurement.
            f.GridIchiran(1, 0).Value = True
            ' What 割当解除 does once its confirmation is answered Yes.
            Assert.True(CallPrivate(f, "KokyakuKaijyo"))
        End Using
        Assert.Equal("20261202", Query("SELECT 計測日 FROM T_計測管理").Rows(0)(0))
        Assert.True(File.Exists(Path.Combine(AppRoot, "UNKNOWN", "20261201", "1000VA01.CSV")))
    End Sub

    <Fact>
    Public Sub UndoFailures_KeepTheMeasurementAssignedAndShowTheirMessage()
        Assert.True(New clsSqlmdl().MakeKeisokuKanriData("0001", "20261201", "1000VA01.CSV"))
        ' Without the saved CSV copy, undoing fails with "保存データが存在しません" and the row stays.
        File.Delete(Path.Combine(AppRoot, "CSV", "20261201", "1000VA01.CSV"))
        Using f = OpenFor("0001", "山田")
            f.rdoKaijyo.Checked = True
            Click(f, "btnDisp_Click")
            f.GridIchiran(1, 0).Value = True
            Assert.False(CallPrivate(f, "KokyakuKaijyo"))
            Assert.StartsWith("割当解除に失敗しました。保存データが存在しません。", f.lblMsg.Text)
            Assert.Equal(1, Query("SELECT * FROM T_計測管理").Rows.Count)

            ' Once the table is dropped, listing fails, and the message ends with the customer
            ' code.
            Execute("TRACE_PC", "DROP TABLE T_計測管理")
            Click(f, "btnDisp_Click")
            Assert.Equal("計測管理の取得に失敗しました。 >0001", f.lblMsg.Text)
        End Using
    End Sub

End Class
