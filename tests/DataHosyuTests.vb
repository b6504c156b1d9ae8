' Data maintenance (frmDataHosyu): delete, backup, restore and initialise, against the SQL
' Server and SMO stand-ins. Confirmations are answered Yes.
Public Class DataHosyuTests
    Implements IDisposable

    Private ReadOnly sql As clsSqlmdl
    ''' <summary>
    ''' The GUID gives each test instance its own backup folder, so no two tests share backup files.
    ''' Dispose removes the folder afterwards.
    ''' </summary>
    Private ReadOnly backupDir As String = Path.Combine(Path.GetTempPath(), "trace-backup-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' xUnit runs the constructor again for every test, so each test starts from the same state.
    ''' Customer 0001 has one registered measurement on 20261201. 1100P101.CSV is placed under both
    ''' CSV and UNKNOWN for 20261202 but is never registered, and the restore tests depend on that
    ''' difference.
    ''' </summary>
    Public Sub New()
        UseEmptyDatabase()
        sql = New clsSqlmdl
        sql.UpdateKokyaku(NewKokyaku("0001", "山田", "ﾔﾏﾀﾞ"), "")
        PutCsv("CSV", "20261201", "1000VA01.CSV")
        Assert.True(sql.MakeKeisokuKanriData("0001", "20261201", "1000VA01.CSV"))
        PutCsv("CSV", "20261202", "1100P101.CSV")
        PutCsv("UNKNOWN", "20261202", "1100P101.CSV")
        Directory.CreateDirectory(backupDir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(backupDir, True)
    End Sub

    Private Function CsvFile(name As String) As String
        Return Path.Combine(AppRoot, "CSV", name)
    End Function

    ''' <summary>
    ''' Tab 1 is the backup tab. With dbOnly set, no CSV or UNKNOWN folder copies are made next to
    ''' the .bak, as the dbonly test asserts.
    ''' </summary>
    Private Sub Backup(f As frmDataHosyu, name As String, Optional dbOnly As Boolean = False)
        f.TabControl1.SelectedIndex = 1
        f.lblBackupDir.Text = backupDir
        f.txtBackupFile.Text = name
        f.chkDBOnly.Checked = dbOnly
        Click(f, "btnBackupStart_Click")
    End Sub

    ''' <summary>
    ''' fromDatabase ticks chkCopyCSV, which the tests use to rebuild the CSV files from the
    ''' restored database. Every confirmation the restore asks is answered Yes.
    ''' </summary>
    Private Function Restore(f As frmDataHosyu, file As String, fromDatabase As Boolean) As List(Of String)
        f.TabControl1.SelectedIndex = 2
        f.lblRestoreFile.Text = file
        f.chkCopyCSV.Checked = fromDatabase
        Return AnsweringMessageBoxes(DialogResult.Yes, Sub() Click(f, "btnRestoreStart_Click"))
    End Function

    <Fact>
    Public Sub DeletingARegisteredMeasurement_LeavesNeitherRowNorFile()
        Using f As New frmDataHosyu()
            f.Show()
            ' Each list button opens a selection form, and that form must be disposed once closed.
            Assert.True(ClosingTheFormItOpens(Sub() Click(f, "btnKokyakuShow_Click")).IsDisposed)
            Assert.True(ClosingTheFormItOpens(Sub() Click(f, "btnSokuteiShow_Click")).IsDisposed)
            f.lblKokyakuCode.Text = "0001"
            Click(f, "btnDisp_Click")
            Assert.Equal(1, f.GridIchiran.RowCount)
            Click(f, "btnAllSelect_Click")
            AnsweringMessageBoxes(DialogResult.Yes, Sub() Click(f, "btnDelete_Click"))
            Assert.Equal(0, f.GridIchiran.RowCount)
        End Using
        Assert.Equal(0, Query("SELECT * FROM T_計測管理").Rows.Count)
        ' The date folder goes too, because its only file was the deleted measurement's.
        Assert.False(Directory.Exists(Path.GetDirectoryName(CsvFile("20261201/1000VA01.CSV"))))
    End Sub

    <Fact>
    Public Sub BackupChangeRestore_BringsBackTheCustomerAndTheFiles()
        Using f As New frmDataHosyu()
            f.Show()
            Backup(f, "set1")
            Assert.Equal("データベースのバックアップが完了しました。", f.lblBackupMsg.Text)
            ' The backup copies each folder into "<name>_<folder>", keeping the date subfolders.
            ' The unregistered file under UNKNOWN is copied as well.
            Assert.True(File.Exists(Path.Combine(backupDir, "set1_CSV", "20261201", "1000VA01.CSV")))
            Assert.True(File.Exists(Path.Combine(backupDir, "set1_UNKNOWN", "20261202", "1100P101.CSV")))

            ' Customer, row and file are all removed after the backup, so every one of them can
            ' only come back through the restore.
            sql.DeleteKeisokuKanri("0001", "20261201", "1000VA01.CSV")
            sql.DeleteKokyakuInf("0001")
            File.Delete(CsvFile("20261201/1000VA01.CSV"))

            Restore(f, Path.Combine(backupDir, "set1.bak"), False)
            Assert.Equal("データ復元が完了しました。", f.lblRestoreMsg.Text)
        End Using
        Dim k As New clsDefine.KOKYAKU With {.sKokyakuNo = "0001"}
        Assert.True(sql.GetKokyakuInf(k))
        Assert.Equal("山田", k.sKokyakuName)
        Assert.True(File.Exists(CsvFile("20261201/1000VA01.CSV")))
        Assert.True(File.Exists(Path.Combine(AppRoot, "UNKNOWN", "20261202", "1100P101.CSV")))
        ' Before restoring, the current database is saved as BACKUP\TrPC<today>.bak.
        Assert.True(File.Exists(Path.Combine(AppRoot, "BACKUP", "TrPC" & Today.ToString("yyyyMMdd") & ".bak")))
    End Sub

    <Fact>
    Public Sub RestoreWithRecoverCsv_RebuildsCsvByteForByteFromTheDatabase()
        Dim original = File.ReadAllBytes(CsvFile("20261201/1000VA01.CSV"))
        Using f As New frmDataHosyu()
            f.Show()
            Backup(f, "dbonly", True)
            ' A database-only backup writes no CSV folder copy, so the restore below must rebuild
            ' the file from the database alone.
            Assert.False(Directory.Exists(Path.Combine(backupDir, "dbonly_CSV")))
            Restore(f, Path.Combine(backupDir, "dbonly.bak"), True)
            Assert.Equal("データ復元が完了しました。", f.lblRestoreMsg.Text)
        End Using
        Assert.Equal(original, File.ReadAllBytes(CsvFile("20261201/1000VA01.CSV")))
        ' The file was on disk before the restore but was never registered. Its absence shows the
        ' rebuilt CSV folder holds only what the database holds.
        Assert.False(File.Exists(CsvFile("20261202/1100P101.CSV")))
    End Sub

    <Fact>
    Public Sub Initialise_LeavesAnEmptyDatabaseAndEmptyFolders()
        Using f As New frmDataHosyu()
            f.Show()
            f.TabControl1.SelectedIndex = 2
            ' rdoInitDB chooses initialising instead of restoring a file, so no lblRestoreFile is
            ' set.
            f.rdoInitDB.Checked = True
            AnsweringMessageBoxes(DialogResult.Yes, Sub() Click(f, "btnRestoreStart_Click"))
            Assert.Equal("データ復元が完了しました。", f.lblRestoreMsg.Text)
        End Using
        Assert.Equal(0, Query("SELECT * FROM M_顧客情報").Rows.Count)
        Assert.Equal(0, Query("SELECT * FROM T_計測管理").Rows.Count)
        Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(AppRoot, "CSV")))
        Assert.Empty(Directory.GetFileSystemEntries(Path.Combine(AppRoot, "UNKNOWN")))
    End Sub

    <Fact>
    Public Sub DeleteThatFailsInTheDatabase_ShowsItsMessage()
        Using f As New frmDataHosyu()
            f.Show()
            f.lblKokyakuCode.Text = "0001"
            Click(f, "btnDisp_Click")
            Click(f, "btnAllSelect_Click")
            ' The table is dropped after the list is filled, so the failure happens only when the
            ' delete runs. The message then ends with the failing row's customer, date and file.
            Execute("TRACE_PC", "DROP TABLE T_計測管理")
            AnsweringMessageBoxes(DialogResult.Yes, Sub() Click(f, "btnDelete_Click"))
            Assert.Equal("計測管理の削除に失敗しました。 >0001,20261201,1000VA01.CSV", f.lblMsg.Text)
        End Using
    End Sub

    <Fact>
    Public Sub AFileThatIsNoBackup_IsRefusedByTheVerifyStep()
        Dim bogus = Path.Combine(backupDir, "bogus.bak")
        File.WriteAllText(bogus, "not a backup")
        Using f As New frmDataHosyu()
            f.Show()
            Restore(f, bogus, True)
            ' The text comes from the verify step's error and is shown in red.
            Assert.Contains("is incorrectly formed", f.lblRestoreMsg.Text)
            Assert.Equal(Drawing.Color.Red, f.lblRestoreMsg.ForeColor)
        End Using
        ' A refused file changes nothing: the customer and the registered CSV both remain.
        Assert.Equal(1, Query("SELECT * FROM M_顧客情報").Rows.Count)
        Assert.True(File.Exists(CsvFile("20261201/1000VA01.CSV")))
    End Sub

End Class
