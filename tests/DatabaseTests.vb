' clsSqlmdl against the SQL Server stand-in, as the forms call it.
Public Class DatabaseTests

    ''' <summary>
    ''' Each test gets a fresh, empty database.
    ''' </summary>
    Public Sub New()
        UseEmptyDatabase()
    End Sub

    <Fact>
    Public Sub Customer_SavedReadBackChangedAndDeleted()
        Dim sql As New clsSqlmdl
        Dim msg As String = ""
        Dim code As String = ""
        Assert.True(sql.GetKokyakuMaxCode(code))
        ' With no customers the highest code reads "0000", four digits wide.
        Assert.Equal("0000", code)

        Dim k = NewKokyaku("0001", "山田太郎", "ﾔﾏﾀﾞﾀﾛｳ")
        ' A single space is stored as blank and read back as "".
        k.sSettibi = " "
        Assert.True(sql.UpdateKokyaku(k, msg), msg)
        Dim back As New clsDefine.KOKYAKU With {.sKokyakuNo = "0001"}
        Assert.True(sql.GetKokyakuInf(back))
        Assert.Equal("山田太郎", back.sKokyakuName)
        Assert.Equal("", back.sSettibi)
        Assert.Equal("03-0000-0000", back.sTel1)

        k.sKokyakuName = "山田花子"
        ' Saving an existing code updates that customer, so the highest code stays 0001.
        Assert.True(sql.UpdateKokyaku(k, msg), msg)
        Assert.True(sql.GetKokyakuMaxCode(code))
        Assert.Equal("0001", code)
        Assert.True(sql.GetKokyakuInf(back))
        Assert.Equal("山田花子", back.sKokyakuName)

        Assert.True(sql.DeleteKokyakuInf("0001"))
        Assert.Equal(0, Query("SELECT * FROM M_顧客情報").Rows.Count)
    End Sub

    <Fact>
    Public Sub KanaTabs_PickTheirCustomers()
        Dim sql As New clsSqlmdl
        Dim msg As String = ""
        sql.UpdateKokyaku(NewKokyaku("0001", "伊藤", "ｲﾄｳ"), msg)
        sql.UpdateKokyaku(NewKokyaku("0002", "加藤", "ｶﾄｳ"), msg)
        sql.UpdateKokyaku(NewKokyaku("0003", "ABC", "ABC"), msg)
        sql.UpdateKokyaku(NewKokyaku("0004", "ガス", "ｶﾞｽ"), msg)

        Dim list As New ArrayList
        ' Tab 0 picks readings starting with ｲ and tab 1 those with ｶ, including the voiced ｶﾞ.
        ' Tab 10 picks the reading that starts with no kana, and tab 11 picks none of these four.
        Assert.True(sql.GetKokyakuName(0, list))
        Assert.Equal({"0001,伊藤"}, list.ToArray())
        list.Clear()
        sql.GetKokyakuName(1, list)
        ' The order within a tab is not fixed, so the list is sorted before comparing.
        Assert.Equal({"0002,加藤", "0004,ガス"}, list.ToArray().OrderBy(Function(x) x))
        list.Clear()
        sql.GetKokyakuName(10, list)
        Assert.Equal({"0003,ABC"}, list.ToArray())
        list.Clear()
        sql.GetKokyakuName(11, list)
        Assert.Empty(list)
    End Sub

    <Fact>
    Public Sub RegisteredCsv_ComesBackByteForByteThroughRecoverCSV()
        Dim sql As New clsSqlmdl
        Dim original = File.ReadAllBytes(PutCsv("CSV", "20261202", "1100P101.CSV"))
        Assert.True(sql.MakeKeisokuKanriData("0001", "20261202", "1100P101.CSV"))
        Dim row = Query("SELECT 種別, 計測日 FROM T_計測管理").Rows(0)
        ' The type is filled from the file name: for 1100P101.CSV it is P1.
        Assert.Equal("P1", row("種別"))
        ' With neither a customer nor a date, every measurement is listed.
        sql.UpdateKokyaku(NewKokyaku("0001", "山田", "ﾔﾏﾀﾞ"), "")
        Dim all(0) As clsDefine.KEISOKU
        ' Empty customer and date list every measurement.
        Assert.True(sql.GetKeisokuKanriSyousai("", "", all))
        Assert.Equal("1100P101.CSV", all(0).sFileName)

        ' The whole CSV folder goes, so RecoverCSV must recreate the date folder as well as the
        ' file. The path is passed with a trailing backslash.
        Directory.Delete(AppRoot & "CSV", True)
        Dim err As String = ""
        Assert.True(sql.RecoverCSV(AppRoot & "CSV\", err), err)
        Assert.Equal(original, File.ReadAllBytes(Path.Combine(AppRoot, "CSV", "20261202", "1100P101.CSV")))
    End Sub

    <Fact>
    Public Sub FailingStatements_ReturnFalseWithErrMsg()
        Dim sql As New clsSqlmdl
        Execute("TRACE_PC", "DROP TABLE M_顧客情報")
        Assert.False(sql.DeleteKokyakuInf("0001"))
        ' ErrMsg holds a prefix, the failing statement and the server's message.
        Assert.StartsWith("ＤＢ更新エラー : DELETE FROM  M_顧客情報", sql.ErrMsg)
        Assert.Contains("no such table", sql.ErrMsg)
        Dim code As String = ""
        Assert.False(sql.GetKokyakuMaxCode(code))
        ' A failing read reports the connection-time prefix, not the update one.
        Assert.StartsWith("ＤＢ接続時エラー発生", sql.ErrMsg)

        ' An empty queue is an empty transaction; with the server down every call returns False.
        Dim db As New clsDbAccess With {.DBMSType = "1", .DbConnectionStr = ConnectionString("TRACE_PC")}
        ' With nothing queued, ExecuteNonQuerySC commits an empty transaction and returns True.
        Assert.True(db.ExecuteNonQuerySC())
        UseNoServer()
        Dim down As New clsSqlmdl
        ' With no server, the delete fails with the same update prefix as a failed statement.
        Assert.False(down.DeleteKokyakuInf("0001"))
        Assert.StartsWith("ＤＢ更新エラー : DELETE FROM  M_顧客情報", down.ErrMsg)
        db.DbConnectionStr = Environment.GetEnvironmentVariable("TRACE_PC_CONNECTION")
        Assert.False(db.ExecuteNonQuerySC())
        ' Both the queued execute and ErrLog return False instead of throwing when the server is
        ' down.
        Assert.False(db.ErrLog(db.DbConnectionStr, "1", "x"))
    End Sub

End Class
