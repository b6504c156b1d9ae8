' Graph print (frmGraph 印刷): the print dialog answered OK, the screen goes to the chosen printer,
' here CUPS's PDF printer (see README), which writes a PDF.
Public Class PrintTests

    <Fact>
    Public Sub PrintOk_WritesAPdfOfTheGraphScreen()
        ' Constructing GraphTests runs its constructor, which resets the database and registers
        ' customer 0001 with three measurement files.
        Dim graph As New GraphTests()
        Dim spool = {"/var/spool/cups-pdf/ANONYMOUS", Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")}
        ' PDFs already present in either folder are excluded, so only the file this print writes
        ' is picked up.
        Dim before = spool.Where(AddressOf Directory.Exists).SelectMany(Function(d) Directory.GetFiles(d, "*.pdf")).ToList()
        Using f As New frmGraph()
            f.Show()
            f.txtKokyakuCode.Text = "0001"
            CallPrivate(f, "DispKihonIchiran")
            f.GridKihon.CurrentCell = f.GridKihon(1, 0)
            Click(f, "GridKihon_CellDoubleClick", New DataGridViewCellEventArgs(1, 0))
            f.Activate()
            Dim dialogs = AnsweringMessageBoxes(DialogResult.OK, Sub() Click(f, "btnPrint_Click"))
            Assert.Single(dialogs)
        End Using
        Dim pdf As String = Nothing
        ' Polls every 200 ms, up to 100 times, until a new PDF larger than 1000 bytes appears.
        For i = 1 To 100
            pdf = spool.Where(AddressOf Directory.Exists).SelectMany(Function(d) Directory.GetFiles(d, "*.pdf")).Except(before).FirstOrDefault()
            If pdf IsNot Nothing AndAlso New FileInfo(pdf).Length > 1000 Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.NotNull(pdf)
        Assert.StartsWith("%PDF", File.ReadAllText(pdf).Substring(0, 4))
    End Sub

End Class
