''' <summary>
''' Starts the main menu twice: once with the database connection pointed at a port where nothing
''' listens, and once at a freshly restored database. Without a server, the menu shows the
''' connection error and leaves only CSV import and data maintenance enabled. With the server, every
''' button is enabled, and each screen it opens is closed and checked to be disposed.
''' </summary>
Public Class StartupTests

    <Fact>
    Public Sub WithoutServer_ShowsErrorAndLeavesOnlyImportAndMaintenance()
        UseNoServer()
        Using f As New frmMain()
            f.Show()
            Assert.True(f.lblMsg.Visible)
            Assert.Contains("ＤＢ接続時エラー発生", f.lblMsg.Text)
            Assert.False(f.btnGraph.Enabled)
            Assert.False(f.btnMaintenance.Enabled)
            Assert.False(f.btnWariate.Enabled)
            Assert.False(f.btnOutCSV.Enabled)
            Assert.True(f.btnInpCSV.Enabled)
            Assert.True(f.btnDataHosyu.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub WithServer_EnablesEveryButton()
        UseEmptyDatabase()
        Using f As New frmMain()
            f.Show()
            Assert.False(f.lblMsg.Visible)
            Assert.True(f.btnGraph.Enabled AndAlso f.btnMaintenance.Enabled AndAlso f.btnWariate.Enabled AndAlso f.btnOutCSV.Enabled)
            Assert.Contains(" : (", f.Text)
            ' Each screen is released once it is closed.
            For Each handler In {"btnInpCSV_Click", "btnOutCSV_Click", "btnMaintenance_Click", "btnGraph_Click", "btnWariate_Click", "btnDataHosyu_Click"}
                Assert.True(ClosingTheFormItOpens(Sub() Click(f, handler)).IsDisposed, handler)
            Next
        End Using
    End Sub

End Class
