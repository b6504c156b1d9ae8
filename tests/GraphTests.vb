' The graph screen (frmGraph) on the chart stand-in: lists through GetKeisokuKanriSyousai,
' double-clicked rows read CSV\ and draw through clsGraph.
Imports C1.Win.C1Chart

Public Class GraphTests

    Private ReadOnly sql As clsSqlmdl

    ''' <summary>
    ''' Resets the database and program folders, then registers maker 0001, model KATA-1 with its
    ''' four coefficients, customer 0001 and three measurement files over two days, so each test
    ''' opens a base list of three rows.
    ''' </summary>
    Public Sub New()
        UseEmptyDatabase()
        sql = New clsSqlmdl
        sql.UpdatePanelMaker("0001", "A社", "")
        sql.UpdatePanelKatasiki(New clsDefine.PANEL With {.sPanelKata = "KATA-1", .sPanelMaker = "0001", .fTanraku = 0.05, .fKaihou = 0.3, .fTyokuretu = 0.2, .fKyokusen = 0.75}, "")
        sql.UpdateKokyaku(NewKokyaku("0001", "山田", "ﾔﾏﾀﾞ"), "")
        Register("20261201", "1000VA01.CSV")
        Register("20261202", "1100P101.CSV")
        Register("20261202", "1200P102.CSV")
    End Sub

    ''' <summary>
    ''' The file must already be in CSV\day\name before MakeKeisokuKanriData is called for customer
    ''' 0001; the assert stops the test at once if registration fails.
    ''' </summary>
    Private Sub Register(day As String, name As String)
        PutCsv("CSV", day, name)
        Assert.True(sql.MakeKeisokuKanriData("0001", day, name))
    End Sub

    ''' <summary>
    ''' Types the customer code and calls the private DispKihonIchiran directly, which fills
    ''' GridKihon with the customer's measurements.
    ''' </summary>
    Private Function OpenCustomer() As frmGraph
        Dim f As New frmGraph()
        f.Show()
        f.txtKokyakuCode.Text = "0001"
        CallPrivate(f, "DispKihonIchiran")
        Return f
    End Function

    ''' <summary>
    ''' Finds the row whose cell 6 holds the file name, makes it current and invokes the handler for
    ''' column 1 of that row; First throws if no row has that name.
    ''' </summary>
    Private Shared Sub DoubleClick(grid As DataGridView, name As String, f As frmGraph, handler As String)
        Dim row = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells(6).Value) = name).Index
        grid.CurrentCell = grid(1, row)
        Click(f, handler, New DataGridViewCellEventArgs(1, row))
    End Sub

    Private Shared Function Series(f As frmGraph, group As Integer) As List(Of ChartDataSeries)
        Return f.CChart.ChartGroups(group).ChartData.SeriesList
    End Function

    <Fact>
    Public Sub VaFileOverThreeDays_DrawsItsStringsAndStepsDayByDay()
        Using f = OpenCustomer()
            Assert.Equal(3, f.GridKihon.RowCount)
            DoubleClick(f.GridKihon, "1000VA01.CSV", f, "GridKihon_CellDoubleClick")
            Assert.Equal("POINT1", f.GridSyousai(7, 0).Value)
            Assert.Equal("2026年12月01日", f.lblRenzokuDate.Text)
            ' Both chart groups together: the VA file over three days draws at least four series,
            ' each with one point per day.
            Dim drawn = Series(f, 0).Concat(Series(f, 1)).ToList()
            Assert.True(drawn.Count >= 4)
            Assert.All(drawn, Sub(ds) Assert.Equal(3, ds.Length))
            ' The first point of group 0's first series is 310.0, compared to three decimals.
            Assert.Equal(310.0, Series(f, 0)(0).Y.Values(0), 3)

            ' Next steps one day, so the label changes and the first X value, stored as an OLE
            ' Automation date, converts back to 10:00 on the second day.
            Click(f, "btnRenzokuNext_Click")
            Assert.Equal("2026年12月02日", f.lblRenzokuDate.Text)
            Assert.Equal(New Date(2026, 12, 2, 10, 0, 0), Date.FromOADate(Series(f, 0)(0).X.Values(0)))
        End Using
    End Sub

    <Fact>
    Public Sub P1File_DrawsIvCurveReferenceCurveAndPowerRatio()
        Using f = OpenCustomer()
            DoubleClick(f.GridKihon, "1100P101.CSV", f, "GridKihon_CellDoubleClick")
            ' Before the reference curve is added, the P1 file draws four series of 11 points
            ' each.
            Assert.Equal(4, Series(f, 0).Count)
            Assert.Equal(11, Series(f, 0)(0).Length)

            ' Ticking the reference-curve box and redrawing doubles the series to eight, shows no
            ' message and fills the maximum-ratio and Pm labels.
            f.chkKisoTokusei.Checked = True
            Click(f, "btnGraphDisp_Click")
            Assert.Equal("", f.lblMsg.Text)
            Assert.Equal(8, Series(f, 0).Count)
            Assert.Equal("80", f.lblSaidaiHiritu.Text)
            Assert.Equal("226.4", f.lblST1Pm.Text)
            ' ST1's reference curve: row 1's voltage is corrected with row 1's own currents, and
            ' the X axis reaches the largest corrected voltage.
            Dim kiso = Series(f, 0)(4)
            Assert.Equal(55.119, kiso.X.Values(1), 2)
            Assert.True(f.CChart.ChartArea.AxisX.Max >= kiso.X.Values.Max())
        End Using
    End Sub

    <Fact>
    Public Sub Comparison_AddsTheSecondMeasurementsCurves()
        Using f = OpenCustomer()
            f.chkHikaku.Checked = True
            DoubleClick(f.GridKihon, "1100P101.CSV", f, "GridKihon_CellDoubleClick")
            ' With comparison on, picking a P1 file lists the customer's other P1 measurement as
            ' its only candidate.
            Assert.Equal(1, f.GridHikaku.RowCount)
            Dim before = Series(f, 0).Count
            DoubleClick(f.GridHikaku, "1200P102.CSV", f, "GridHikaku_CellDoubleClick")
            Assert.True(Series(f, 0).Count > before)
            ' Comparison curves are told apart by line pattern 2.
            Assert.Contains(Series(f, 0), Function(ds) ds.LineStyle.Pattern = 2)
        End Using
    End Sub

    <Fact>
    Public Sub ComparisonOnWithoutSecondMeasurement_ReferenceCurveUsesThePanelsCoefficients()
        Using f = OpenCustomer()
            f.chkHikaku.Checked = True
            DoubleClick(f.GridKihon, "1100P101.CSV", f, "GridKihon_CellDoubleClick")
            ' No second measurement is picked here, so the temperature correction for the
            ' reference curve comes from KATA-1's own coefficients.
            f.chkKisoTokusei.Checked = True
            Click(f, "btnGraphDisp_Click")
            ' Voc 40.0 V at 30 °C with KATA-1's 0.3 V/°C gives 38.5 V at 25 °C.
            Assert.Equal("38.5", f.lblST1Voc_KJ.Text)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyScreen_HeaderDoubleClicksSelectNothingAndClosedDialogsAreReleased()
        Using f As New frmGraph()
            f.Show()
            ' Header double-clicks arrive as row -1 and column -1; they must draw nothing and
            ' raise nothing.
            Click(f, "GridKihon_CellDoubleClick", New DataGridViewCellEventArgs(-1, -1))
            Click(f, "GridHikaku_CellDoubleClick", New DataGridViewCellEventArgs(-1, -1))
            Assert.Empty(Series(f, 0))
            Assert.True(ClosingTheFormItOpens(Sub() Click(f, "btnKokyakuShow_Click")).IsDisposed)
            Assert.True(ClosingTheFormItOpens(Sub() Click(f, "btnKeisokuShow_Click")).IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub FileMissingFromCsv_ShowsTheReadErrorAndDrawsNothing()
        ' The file stays registered in the database but its CSV copy is gone, so reading it shows
        ' exactly one message box, the day and name on the label, and an empty chart.
        File.Delete(Path.Combine(AppRoot, "CSV", "20261202", "1100P101.CSV"))
        Using f = OpenCustomer()
            Dim boxes = AnsweringMessageBoxes(DialogResult.OK, Sub() DoubleClick(f.GridKihon, "1100P101.CSV", f, "GridKihon_CellDoubleClick"))
            Assert.Single(boxes)
            Assert.Equal("測定データの読込に失敗しました。 >20261202/1100P101.CSV", f.lblMsg.Text)
            Assert.Empty(Series(f, 0))
            Assert.Empty(Series(f, 1))
        End Using
    End Sub

End Class
