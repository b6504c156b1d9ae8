' SD-card import (frmInputCSV) and write (frmOutPutCsv), through the forms' handlers, on a card
' folder made here; the drive dialog's choice is set as it would set it.
Public Class SdCardTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh folder per test instance, ending in "/", which Dispose deletes.
    ''' </summary>
    Private ReadOnly card As String = Path.Combine(Path.GetTempPath(), "card-" & Guid.NewGuid().ToString("N")) & "/"

    Public Sub New()
        UseEmptyDatabase()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(card) Then Directory.Delete(card, True)
    End Sub

    ''' <summary>
    ''' Places a data file on the card as LIST\day\name, optionally under another name.
    ''' </summary>
    Private Sub PutOnCard(day As String, name As String, Optional asName As String = Nothing)
        Directory.CreateDirectory(Path.Combine(card, "LIST", day))
        File.Copy(Path.Combine(RepoRoot, "tests", "data", name), Path.Combine(card, "LIST", day, If(asName, name)))
    End Sub

    <Fact>
    Public Sub Import_ListsNewestFirstAndCopiesToCsvAndUnregisteredToUnknown()
        PutOnCard("20261201", "1000VA01.CSV")
        PutOnCard("20261202", "1100P101.CSV")
        PutOnCard("20261202", "1200P102.CSV")
        ' The VA data copied under the name 100VA01.CSV; the list below has three rows and none
        ' for it.
        PutOnCard("20261202", "1000VA01.CSV", "100VA01.CSV")
        ' Already registered to a customer: imported to CSV\ only.
        PutCsv("CSV", "20261202", "1100P101.CSV")
        Assert.True(New clsSqlmdl().MakeKeisokuKanriData("0001", "20261202", "1100P101.CSV"))
        File.Delete(Path.Combine(AppRoot, "CSV", "20261202", "1100P101.CSV"))

        Using f As New frmInputCSV()
            f.Show()
            Assert.True(ClosingTheFormItOpens(Sub() Click(f, "btnDriveSel_Click")).IsDisposed)
            ' Set as the drive dialog would set it: card path plus "LIST\".
            f.txtInputPas.Text = card & "LIST\"
            Click(f, "btnDisp_Click")
            Dim rows = f.GridIchiran.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(4).Value & " " & r.Cells(5).Value & " " & r.Cells(6).Value & " " & r.Cells(7).Value).ToArray()
            ' Cells 4 to 7 hold date, time, kind and number, and rows come newest first.
            Assert.Equal({"2026/12/02 11:00 Ｉ－Ｖ同時 01", "2026/12/02 12:00 Ｉ－Ｖ同時 02", "2026/12/01 10:00 電圧・電流・電力 01"}, rows)

            Click(f, "btnAllSelect_Click")
            Click(f, "btnInputCSV_Click")
            Assert.Equal("データの取込が完了しました。", f.lblMsg.Text)
        End Using
        ' Each of the three files reaches CSV\; only the two unregistered ones are also put in
        ' UNKNOWN\.
        For Each name In {"20261201/1000VA01.CSV", "20261202/1100P101.CSV", "20261202/1200P102.CSV"}
            Assert.True(File.Exists(Path.Combine(AppRoot, "CSV", name)), name)
        Next
        Assert.True(File.Exists(Path.Combine(AppRoot, "UNKNOWN", "20261201", "1000VA01.CSV")))
        Assert.True(File.Exists(Path.Combine(AppRoot, "UNKNOWN", "20261202", "1200P102.CSV")))
        Assert.False(File.Exists(Path.Combine(AppRoot, "UNKNOWN", "20261202", "1100P101.CSV")))
    End Sub

    <Fact>
    Public Sub DriveDialog_MountPointWithoutSeparator_LeadsToTheCardsListFolder()
        PutOnCard("20261201", "1000VA01.CSV")
        Dim mountPoint = card.TrimEnd("/"c) ' as Mono names a mounted card: no separator at the end
        ' The drive dialog is modal, so btnDriveSel_Click blocks until it closes. This timer finds
        ' the dialog, overwrites the private sDrive entry for the selected index with the mount
        ' point, and clicks OK.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick,
            Sub()
                For Each d In Application.OpenForms.OfType(Of dlgDrive)().ToArray()
                    Dim drives = CType(GetType(dlgDrive).GetField("sDrive", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(d), String())
                    drives(d.cmbDrive.SelectedIndex) = mountPoint
                    Click(d, "OK_Button_Click")
                Next
            End Sub

        Using f As New frmInputCSV()
            f.Show()
            t.Start()
            Try
                Click(f, "btnDriveSel_Click")
            Finally
                t.Stop()
            End Try
            ' No error is shown and the list finds the card's one file, so the missing separator
            ' was handled.
            Assert.Equal("", f.lblMsg.Text)
            Click(f, "btnDisp_Click")
            Assert.Equal(1, f.GridIchiran.RowCount)
        End Using
    End Sub

    <Fact>
    Public Sub Write_PutsTheCustomersFilesBackOnTheCard()
        Dim sql As New clsSqlmdl
        sql.UpdateKokyaku(NewKokyaku("0001", "山田", "ﾔﾏﾀﾞ"), "")
        Dim original = File.ReadAllBytes(PutCsv("CSV", "20261201", "1000VA01.CSV"))
        PutCsv("CSV", "20261202", "1100P101.CSV")
        ' The first file belongs to customer 0001; the second goes to 0002, which has no customer
        ' row.
        Assert.True(sql.MakeKeisokuKanriData("0001", "20261201", "1000VA01.CSV"))
        Assert.True(sql.MakeKeisokuKanriData("0002", "20261202", "1100P101.CSV"))
        Directory.CreateDirectory(card)

        Using f As New frmOutPutCsv()
            f.Show()
            Assert.True(ClosingTheFormItOpens(Sub() Click(f, "btnKokyaku_Click")).IsDisposed)
            Assert.True(ClosingTheFormItOpens(Sub() Click(f, "btnDriveSel_Click")).IsDisposed)
            f.txtKNo.Text = "0001"
            f.txtName.Text = "山田"
            Click(f, "btnDisp_Click")
            ' Only customer 0001's file is listed.
            Assert.Equal(1, f.GridIchiran.RowCount)
            f.txtCardPas.Text = card
            ' Writing with nothing ticked is refused, and the button stays enabled for another
            ' try.
            Click(f, "btnOutputCSV_Click")
            Assert.Equal("何も選択されていません。", f.lblMsg.Text)
            Assert.True(f.btnOutputCSV.Enabled)
            Click(f, "btnAllSelect_Click")
            Click(f, "btnOutputCSV_Click")
            Assert.Equal("測定データの書込が完了しました。", f.lblMsg.Text)
        End Using
        ' The card copy is byte-identical to the CSV copy, and no folder is made for the other
        ' customer's day.
        Assert.Equal(original, File.ReadAllBytes(Path.Combine(card, "LIST", "20261201", "1000VA01.CSV")))
        Assert.False(Directory.Exists(Path.Combine(card, "LIST", "20261202")))
    End Sub

End Class
