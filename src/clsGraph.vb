''' <summary>
''' Draws parsed CSV measurement data onto the two series groups of a C1Chart and fills legend and
''' value labels on the form held in frmGra. GraphDisp_VA plots per-channel voltage, current and
''' power against time. GraphDisp_P1 plots current-voltage curves in group 0 and power-voltage
''' curves in group 1, optionally with curves corrected by setChartDataKiso, then fills the numeric
''' labels and stores the axis extents in GraXY. GraphDisp_P1_DF adds dashed curves for a second
''' data set without clearing the chart and widens the axes from those stored extents, so it must
''' run after GraphDisp_P1. Channels ST1 to ST4 are always yellow, cyan, red and green.
''' </summary>
Public Class clsGraph

    ''' <summary>
    ''' Every public method writes to this form's labels and group boxes. Nothing here creates it,
    ''' so it must be assigned before any of them is called.
    ''' </summary>
    Public frmGra As frmGraph

    ''' <summary>
    ''' Legend positions: all legend labels share one row at Hanrei_top, and each slot has a fixed
    ''' left offset, from Hanrei1_Left at the left to Hanrei4_Left at the right.
    ''' </summary>
    Private Hanrei_top As Integer = 23
    Private Hanrei1_Left As Integer = 660
    Private Hanrei2_Left As Integer = 745
    Private Hanrei3_Left As Integer = 845
    Private Hanrei4_Left As Integer = 925

    ''' <summary>
    ''' Shared position for the two data group boxes. setLabel_SokuteiData places whichever box it
    ''' shows here and hides the other, so only one is visible at a time.
    ''' </summary>
    Private GrpboxTop As Integer = 460
    Private GrpboxLeft As Integer = 717
    ''' <summary>
    ''' Copies column nIndex of every row into yData and pairs it with the time array xData in ds1.
    ''' dMax returns the largest value but starts at 0, so a series of only negative values reports
    ''' 0. ReDim Preserve leaves yData at exactly iDtCnt entries; with iDtCnt 0 the loop is skipped
    ''' and the array keeps its earlier length.
    ''' </summary>
    Private Sub setChartData(csvData As clsDefine.CsvData, xData As Date(), ByRef yData As Double(), _
                             nIndex As Integer, ByRef ds1 As C1.Win.C1Chart.ChartDataSeries, ByRef dMax As Double)
        dMax = 0
        For i = 0 To csvData.iDtCnt - 1
            ReDim Preserve yData(i)

            yData(i) = csvData.tData(i).fData(nIndex)

            dMax = Math.Max(dMax, yData(i))
        Next
        ds1.X.CopyDataIn(xData)
        ds1.Y.CopyDataIn(yData)
    End Sub
    ''' <summary>
    ''' Line and symbol get the same colour, so each channel keeps one colour throughout. Callers
    ''' tell quantities apart by thickness (1 voltage, 2 current, 3 power in GraphDisp_VA) and by
    ''' pattern, 0 for solid or 2 for dashed.
    ''' </summary>
    Private Sub setChartSeries(clColor As System.Drawing.Color, nLineSize As Integer, nLinePattern As Integer, iSymbolStyle As Integer, ByRef ds As C1.Win.C1Chart.ChartDataSeries)
        ds.LineStyle.Color = clColor
        ds.SymbolStyle.Color = clColor

        ds.LineStyle.Thickness = nLineSize
        ds.LineStyle.Pattern = nLinePattern
        ds.SymbolStyle.Shape = iSymbolStyle
    End Sub

    ''' <summary>
    ''' Clears both groups, styles the axes, derives the X range from the row times, then adds one
    ''' series per selected channel and quantity. Voltage always goes to group 0. Current and power
    ''' use group 0 only when nothing was drawn before them; otherwise they go to group 1 and the Y2
    ''' axis, tracked by iDenatuDenryu. Needs iDtCnt of at least 1, because row 0 and row iDtCnt - 1
    ''' are read. Always returns True.
    ''' </summary>
    Public Function GraphDisp_VA(CChart As C1.Win.C1Chart.C1Chart, _
                                 GraPara_VA As clsDefine.GRAPARA_VA, _
                                 csvData As clsDefine.CsvData, _
                                 Optional bRenzoku As Boolean = False) As Boolean

        Dim ds1 As New C1.Win.C1Chart.ChartDataSeries
        Dim ds2 As New C1.Win.C1Chart.ChartDataSeries

        ' dMax_Y1 and dMax_Y2 collect the largest value over all series on the left and right
        ' axes. dMax receives each single series' maximum from setChartData.
        Dim dMax_Y1 As Double
        Dim dMax_Y2 As Double
        Dim dMax As Double

        Dim gaXData() As Date
        Dim gaYData() As Double

        Dim dtStart As Date
        Dim dtEnd As Date
        Dim fm As System.Drawing.Font
        Dim bRtn As Boolean

        ' Symbol style and line pattern are plain integers handed to setChartSeries. The pattern
        ' stays 0 for every series in this method.
        Dim iSymbolStyle As Integer 'ChartSymbolStyle
        Dim iLinePattern As Integer = 0 'LinePatternEnum.Solid
        Dim iDenatuDenryu As Integer = 0

        ' Both groups are emptied first so that series from an earlier call, including overlays
        ' added by GraphDisp_P1_DF, do not remain.
        CChart.ChartGroups(0).ChartData.SeriesList.Clear()
        CChart.ChartGroups(1).ChartData.SeriesList.Clear()

        CChart.ChartArea.AxisX.GridMajor.Color = Color.DarkGray
        CChart.ChartArea.AxisY.GridMajor.Color = Color.DarkGray
        CChart.ChartArea.AxisY2.GridMajor.Color = Color.DarkSlateGray

        fm = New System.Drawing.Font("MS UI Gothic", 9, Drawing.FontStyle.Regular)

        CChart.ChartArea.AxisX.Font = fm
        CChart.ChartArea.AxisY.Font = fm
        CChart.ChartArea.AxisY2.Font = fm

        CChart.ChartArea.PlotArea.BackColor = Color.Black

        '当日データの場合、時刻の前後10分
        If csvData.iDtCnt = 1 Then
            ' Circle symbols make the single point visible, since one point alone gives no line
            ' segment to draw.
            iSymbolStyle = 2 'ChartSymbolStyle.Circle
            dtStart = DateAdd(DateInterval.Minute, -10, csvData.tData(0).dtTime)
            dtEnd = DateAdd(DateInterval.Minute, 10, csvData.tData(0).dtTime)
            CChart.ChartArea.AxisX.Min = dtStart.ToOADate
            CChart.ChartArea.AxisX.Max = dtEnd.ToOADate
            CChart.ChartArea.AxisY.Min = 0
            CChart.ChartArea.AxisY2.Min = 0
        Else
            iSymbolStyle = 0 'ChartSymbolStyle.None
            ' Otherwise the X range runs from the first row time to the last, which relies on the
            ' rows being in time order.
            dtStart = csvData.tData(0).dtTime
            dtEnd = csvData.tData(csvData.iDtCnt - 1).dtTime
            CChart.ChartArea.AxisX.Min = dtStart.ToOADate
            CChart.ChartArea.AxisX.Max = dtEnd.ToOADate
            CChart.ChartArea.AxisY.Min = 0
            CChart.ChartArea.AxisY2.Min = 0
        End If

        '連続データの場合、時間は4時～20時
        If bRenzoku = True Then
            ' This runs after the range set above and replaces it. The date comes from row 0
            ' alone.
            dtStart = CDate(csvData.tData(0).dtTime.ToString("yyyy/MM/dd") & " 04:00")
            dtEnd = CDate(csvData.tData(0).dtTime.ToString("yyyy/MM/dd") & " 20:00")
            CChart.ChartArea.AxisX.Min = dtStart.ToOADate
            CChart.ChartArea.AxisX.Max = dtEnd.ToOADate
        End If
        ' One Date per row; this single X array is shared by every series added below.
        ReDim gaXData(0)
        ReDim gaYData(0)
        For i = 0 To csvData.iDtCnt - 1
            ReDim Preserve gaXData(i)
            gaXData(i) = csvData.tData(i).dtTime
        Next

        ' Both maxima start at 0, so each Y axis upper bound stays at 0 or above even when no
        ' series lands on that axis.
        dMax_Y1 = 0
        dMax_Y2 = 0

        '*********************************
        'パネル電圧	99.99		0
        'パネル電流	99.99		1
        'パネル電力	9999.9		2
        'スイッチ状態		        3
        '*********************************

        '---------------------------------------電圧を表示--------------------------------
        If GraPara_VA.iDenatu = 1 Then
            ' Column index is the channel number (0 to 3) times 3 plus the quantity offset (0
            ' voltage, 1 current, 2 power). So the ST1 to ST4 voltages read columns 0, 3, 6 and 9.
            If GraPara_VA.iST1 = 1 Then
                ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                setChartSeries(Color.Yellow, 1, iLinePattern, iSymbolStyle, ds1)
                setChartData(csvData, gaXData, gaYData, 0, ds1, dMax)
                dMax_Y1 = Math.Max(dMax_Y1, dMax)
                CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
            End If
            If GraPara_VA.iST2 = 1 Then
                ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                setChartSeries(Color.Cyan, 1, iLinePattern, iSymbolStyle, ds1)
                setChartData(csvData, gaXData, gaYData, 3, ds1, dMax)
                dMax_Y1 = Math.Max(dMax_Y1, dMax)
                CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
            End If
            If GraPara_VA.iST3 = 1 Then
                ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                setChartSeries(Color.Red, 1, iLinePattern, iSymbolStyle, ds1)
                setChartData(csvData, gaXData, gaYData, 6, ds1, dMax)
                dMax_Y1 = Math.Max(dMax_Y1, dMax)
                CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
            End If
            If GraPara_VA.iST4 = 1 Then
                ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                setChartSeries(Color.Green, 1, iLinePattern, iSymbolStyle, ds1)
                setChartData(csvData, gaXData, gaYData, 9, ds1, dMax)
                dMax_Y1 = Math.Max(dMax_Y1, dMax)
                CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
            End If
            ' The left axis title becomes voltage only when voltage is selected; otherwise the
            ' current or power block below sets it.
            CChart.ChartArea.AxisY.Text = "電圧(V)"
            frmGra.lblHanreiDenatu.Top = Hanrei_top
            frmGra.lblHanreiDenatu.Left = Hanrei1_Left
            frmGra.lblHanreiDenatu.Visible = True
            ' Records that voltage took the left axis, which sends the current and power blocks
            ' below to group 1 and Y2.
            iDenatuDenryu = 1
        End If

        '---------------------------------------電流を表示--------------------------------
        If GraPara_VA.iDenryu = 1 Then
            If GraPara_VA.iST1 = 1 Then
                ' With no voltage series, current takes the left axis; otherwise it goes to group
                ' 1 and feeds dMax_Y2. Either way the column is the same, for example ST3 current
                ' reads 2 * 3 + 1 = 7.
                If iDenatuDenryu = 0 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Yellow, 2, iLinePattern, iSymbolStyle, ds1)
                    setChartData(csvData, gaXData, gaYData, 1, ds1, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                Else
                    ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Yellow, 2, iLinePattern, iSymbolStyle, ds2)
                    setChartData(csvData, gaXData, gaYData, 1, ds2, dMax)
                    dMax_Y2 = Math.Max(dMax_Y2, dMax)
                    CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
                End If
            End If
            If GraPara_VA.iST2 = 1 Then
                If iDenatuDenryu = 0 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Cyan, 2, iLinePattern, iSymbolStyle, ds1)
                    setChartData(csvData, gaXData, gaYData, 4, ds1, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                Else
                    ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Cyan, 2, iLinePattern, iSymbolStyle, ds2)
                    setChartData(csvData, gaXData, gaYData, 4, ds2, dMax)
                    dMax_Y2 = Math.Max(dMax_Y2, dMax)
                    CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
                End If
            End If
            If GraPara_VA.iST3 = 1 Then
                If iDenatuDenryu = 0 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Red, 2, iLinePattern, iSymbolStyle, ds1)
                    setChartData(csvData, gaXData, gaYData, 7, ds1, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                Else
                    ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Red, 2, iLinePattern, iSymbolStyle, ds2)
                    setChartData(csvData, gaXData, gaYData, 7, ds2, dMax)
                    dMax_Y2 = Math.Max(dMax_Y2, dMax)
                    CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
                End If
            End If
            If GraPara_VA.iST4 = 1 Then
                If iDenatuDenryu = 0 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Green, 2, iLinePattern, iSymbolStyle, ds1)
                    setChartData(csvData, gaXData, gaYData, 10, ds1, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                Else
                    ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Green, 2, iLinePattern, iSymbolStyle, ds2)
                    setChartData(csvData, gaXData, gaYData, 10, ds2, dMax)
                    dMax_Y2 = Math.Max(dMax_Y2, dMax)
                    CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
                End If
            End If
            ' The axis title and legend slot follow the same choice: slot 1 with the left axis,
            ' slot 2 when current sits on Y2.
            If iDenatuDenryu = 0 Then
                CChart.ChartArea.AxisY.Text = "電流(A)"
                frmGra.lblHanreiDenryu.Left = Hanrei1_Left
            Else
                ' The Y2 grid is turned on only when a series actually moves to group 1.
                CChart.ChartArea.AxisY2.GridMajor.Visible = True
                CChart.ChartArea.AxisY2.Text = "電流(A)"
                frmGra.lblHanreiDenryu.Left = Hanrei2_Left
            End If
            frmGra.lblHanreiDenryu.Top = Hanrei_top
            frmGra.lblHanreiDenryu.Visible = True

            ' The power block only needs this counter to be non-zero. With voltage and current
            ' both selected it reaches 2, and power joins current on group 1.
            iDenatuDenryu = iDenatuDenryu + 1
        End If

        '---------------------------------------電力を表示--------------------------------
        If GraPara_VA.iDenryoku = 1 Then
            If GraPara_VA.iST1 = 1 Then
                ' Power uses group 0 only when neither voltage nor current was drawn; otherwise it
                ' goes to group 1. The Y2 title is set here last, so it ends as the power text
                ' whenever power is on Y2.
                If iDenatuDenryu = 0 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Yellow, 3, iLinePattern, iSymbolStyle, ds1)
                    setChartData(csvData, gaXData, gaYData, 2, ds1, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                Else
                    ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Yellow, 3, iLinePattern, iSymbolStyle, ds2)
                    setChartData(csvData, gaXData, gaYData, 2, ds2, dMax)
                    dMax_Y2 = Math.Max(dMax_Y2, dMax)
                    CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
                End If
            End If
            If GraPara_VA.iST2 = 1 Then
                If iDenatuDenryu = 0 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Cyan, 3, iLinePattern, iSymbolStyle, ds1)
                    setChartData(csvData, gaXData, gaYData, 5, ds1, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                Else
                    ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Cyan, 3, iLinePattern, iSymbolStyle, ds2)
                    setChartData(csvData, gaXData, gaYData, 5, ds2, dMax)
                    dMax_Y2 = Math.Max(dMax_Y2, dMax)
                    CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
                End If
            End If
            If GraPara_VA.iST3 = 1 Then
                If iDenatuDenryu = 0 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Red, 3, iLinePattern, iSymbolStyle, ds1)
                    setChartData(csvData, gaXData, gaYData, 8, ds1, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                Else
                    ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Red, 3, iLinePattern, iSymbolStyle, ds2)
                    setChartData(csvData, gaXData, gaYData, 8, ds2, dMax)
                    dMax_Y2 = Math.Max(dMax_Y2, dMax)
                    CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
                End If
            End If
            If GraPara_VA.iST4 = 1 Then
                If iDenatuDenryu = 0 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Green, 3, iLinePattern, iSymbolStyle, ds1)
                    setChartData(csvData, gaXData, gaYData, 11, ds1, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                Else
                    ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Green, 3, iLinePattern, iSymbolStyle, ds2)
                    setChartData(csvData, gaXData, gaYData, 11, ds2, dMax)
                    dMax_Y2 = Math.Max(dMax_Y2, dMax)
                    CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
                End If
            End If
            If iDenatuDenryu = 0 Then
                CChart.ChartArea.AxisY.Text = "電力(W)"
                frmGra.lblHanreiDenryoku.Left = Hanrei1_Left
            Else
                CChart.ChartArea.AxisY2.GridMajor.Visible = True
                CChart.ChartArea.AxisY2.Text = "電力(W)"
                frmGra.lblHanreiDenryoku.Left = Hanrei2_Left
            End If
            frmGra.lblHanreiDenryoku.Top = Hanrei_top
            frmGra.lblHanreiDenryoku.Visible = True
        End If

        ' Ten percent headroom above the highest plotted value: a peak of 12.0 gives an axis
        ' maximum of 13.2. An axis with no series gets 0.
        CChart.ChartArea.AxisY.Max = dMax_Y1 * 1.1
        CChart.ChartArea.AxisY2.Max = dMax_Y2 * 1.1

        CChart.ChartArea.AxisX.GridMajor.Visible = True
        CChart.ChartArea.AxisX.AnnoFormat = C1.Win.C1Chart.FormatEnum.DateManual
        ' Hour-only labels match the fixed 04:00 to 20:00 range; the shorter ranges show hours and
        ' minutes.
        If bRenzoku = True Then
            CChart.ChartArea.AxisX.AnnoFormatString = "HH"
            CChart.ChartArea.AxisX.Text = "（時）"
        Else
            CChart.ChartArea.AxisX.AnnoFormatString = "HH:mm"
            CChart.ChartArea.AxisX.Text = "（時：分）"
        End If

        ds1 = Nothing
        ds2 = Nothing
        bRtn = True
        GraphDisp_VA = bRtn
    End Function
    ''' <summary>
    ''' Builds an XY series for the channel whose columns start at nIndex (0, 4, 8 or 12): column
    ''' nIndex + 1 gives X and column nIndex gives Y. dMin_X starts at 99999.9, and dMax_X and dMax
    ''' start at 0, so the reported maxima never fall below 0. Both arrays end with exactly iDtCnt
    ''' entries.
    ''' </summary>
    Private Sub setChartDataXY(csvData As clsDefine.CsvData, ByRef xData As Double(), ByRef yData As Double(), _
                             nIndex As Integer, ByRef ds1 As C1.Win.C1Chart.ChartDataSeries, _
                             ByRef dMin_X As Double, ByRef dMax_X As Double, ByRef dMax As Double)
        Dim i As Integer

        dMax = 0
        dMin_X = 99999.9
        dMax_X = 0

        For i = 0 To csvData.iDtCnt - 1
            'X軸の最小値（電圧）
            dMin_X = Math.Min(dMin_X, csvData.tData(i).fData(nIndex + 1))
            'X軸の最大値（電圧）
            dMax_X = Math.Max(dMax_X, csvData.tData(i).fData(nIndex + 1))

            ReDim Preserve xData(i)
            xData(i) = csvData.tData(i).fData(nIndex + 1)
        Next

        For i = 0 To csvData.iDtCnt - 1
            ReDim Preserve yData(i)

            yData(i) = csvData.tData(i).fData(nIndex)

            dMax = Math.Max(dMax, yData(i))
        Next
        ds1.X.CopyDataIn(xData)
        ds1.Y.CopyDataIn(yData)

    End Sub
    ''' <summary>
    ''' Uses the same X as setChartDataXY, but Y is the product of the two columns, one power value
    ''' per row. A row with 7.5 in column nIndex and 32 in column nIndex + 1 plots at X 32, Y 240.
    ''' Callers put it in group 1 on the Y2 axis.
    ''' </summary>
    Private Sub setChartDataXY2(csvData As clsDefine.CsvData, ByRef xData As Double(), ByRef yData As Double(), _
                                    nIndex As Integer, ByRef ds2 As C1.Win.C1Chart.ChartDataSeries, _
                                    ByRef dMin_X As Double, ByRef dMax_X As Double, ByRef dMax As Double)
        Dim i As Integer

        dMax = 0
        dMin_X = 99999.9
        dMax_X = 0

        For i = 0 To csvData.iDtCnt - 1
            'X軸の最小値（電圧）
            dMin_X = Math.Min(dMin_X, csvData.tData(i).fData(nIndex + 1))
            'X軸の最大値（電圧）
            dMax_X = Math.Max(dMax_X, csvData.tData(i).fData(nIndex + 1))

            ReDim Preserve xData(i)
            xData(i) = csvData.tData(i).fData(nIndex + 1)
        Next

        For i = 0 To csvData.iDtCnt - 1
            ReDim Preserve yData(i)

            yData(i) = csvData.tData(i).fData(nIndex) * csvData.tData(i).fData(nIndex + 1)

            dMax = Math.Max(dMax, yData(i))
        Next
        ds2.X.CopyDataIn(xData)
        ds2.Y.CopyDataIn(yData)

    End Sub
    '基準状態の計算
    Private Sub setChartDataKiso(csvData As clsDefine.CsvData, PanelInf As clsDefine.PANEL, ByRef xData As Double(), ByRef yData As Double(), _
                             nIndex As Integer, ByRef ds1 As C1.Win.C1Chart.ChartDataSeries, _
                             ByRef dMin_X As Double, ByRef dMax_X As Double, ByRef dMax As Double)
        ' Corrects each point of the channel starting at column nIndex toward the reference
        ' temperature and irradiance set below. It uses the measured irradiance and temperature
        ' from Header4 and the four PanelInf coefficients. If either header value fails to parse,
        ' it returns before touching the arrays: ds1 stays empty and the ByRef extents keep the
        ' caller's values. Callers run chkKisoData first, which also rejects an irradiance of 0 or
        ' less and so keeps the division by dPvIrrad defined.
        Dim i As Integer
        Dim dKijunI As Double
        Dim dKijunV As Double
        Dim dTanraku As Double
        Dim dKaihou As Double
        Dim dTyokuretu As Double
        Dim dKyokusen As Double
        Dim sBuf As String

        Dim dRsdInfTemp As Double = 25
        Dim dRsdInfIrrad As Double = 1000
        Dim dPvTemp As Double
        Dim dPvIrrad As Double

        Dim dDeltaV As Double
        Dim dDeltaI As Double

        'C層からの測定データの1行目から日射量をとります。
        sBuf = csvData.Header4(1).Substring(0, 4)
        If Double.TryParse(sBuf, dPvIrrad) = False Then
            Exit Sub
        End If
        'C層からの測定データの1行目から温度をとります。

        sBuf = csvData.Header4(3).Substring(0, 4)
        If Double.TryParse(sBuf, dPvTemp) = False Then
            Exit Sub
        End If
        '係数
        dTanraku = PanelInf.fTanraku         'PVパネルのPmax温度係数
        dKaihou = PanelInf.fKaihou           '開放ボルテージ温度係数
        dTyokuretu = PanelInf.fTyokuretu     '直列抵抗（はずすか請け負った人に聞いて、フラットになるまで繰り返す。ジワジワソロソロ）
        dKyokusen = PanelInf.fKyokusen       'ひざまがり度

        ' The reference current is this channel's value in the last row, the same cell
        ' setLabel_SokuteiData shows as the measured Isc.
        dKijunI = csvData.tData(csvData.iDtCnt - 1).fData(nIndex)

        dMax = 0
        dMin_X = 99999.9
        dMax_X = 0

        ' dMax tracks the corrected currents, not the measured ones, so the left axis fits the
        ' corrected curve.
        For i = 0 To csvData.iDtCnt - 1
            ReDim Preserve yData(i)
            dDeltaI = csvData.tData(i).fData(nIndex)
            ' Example: measured 5, reference current 8, irradiance 800, temperature 45 and
            ' fTanraku 0.003 give 5 + 8 * (1000 / 800 - 1) + 0.003 * (25 - 45) = 5 + 2 - 0.06 =
            ' 6.94.
            yData(i) = dDeltaI + dKijunI * (dRsdInfIrrad / dPvIrrad - 1) + dTanraku * (dRsdInfTemp - dPvTemp)

            dMax = Math.Max(dMax, yData(i))
        Next

        ' This loop reads the corrected currents in yData, so it must run after the current loop.
        For i = 0 To csvData.iDtCnt - 1
            ' Voltage is read from the column right after the channel's current column.
            dDeltaV = csvData.tData(i).fData(nIndex + 1)
            ' Row 0 example: voltage 40, fKaihou -0.1 and temperature 45 give 40 + 2 = 42. Later
            ' row example: voltage 30, corrected current 6.94, measured 5, fTyokuretu 0.5 and
            ' fKyokusen 0.001 give 30 + 2 - 0.5 * 1.94 + 0.1388 = 31.17.
            If (i > 0) Then
                ' After the first row, the series-resistance term and the knee term are subtracted
                ' as well, both built from the same row's measured and corrected currents.
                dKijunV = dDeltaV + dKaihou * (dRsdInfTemp - dPvTemp) - dTyokuretu * (yData(i) - csvData.tData(i).fData(nIndex)) - dKyokusen * yData(i) * (dRsdInfTemp - dPvTemp)
            Else
                '開放ボルテージ
                dKijunV = dDeltaV + dKaihou * (dRsdInfTemp - dPvTemp)
            End If

            'X軸の最小値（電圧）
            dMin_X = Math.Min(dMin_X, dKijunV)
            'X軸の最大値（電圧）
            dMax_X = Math.Max(dMax_X, dKijunV)

            ' xData ends with exactly iDtCnt corrected voltages, index-aligned with the corrected
            ' currents in yData. getMaxPowerInfo relies on that alignment when it multiplies
            ' dCrt(i) by dVlt(i).
            ReDim Preserve xData(i)
            xData(i) = dKijunV
        Next

        ds1.X.CopyDataIn(xData)
        ds1.Y.CopyDataIn(yData)
    End Sub


    '点検基本と基準、比較
    Public Function GraphDisp_P1(CChart As C1.Win.C1Chart.C1Chart, _
                                 GraPara_P1 As clsDefine.GRAPARA_P1, _
                                 PanelInf As clsDefine.PANEL, _
                                 ByRef GraXY As clsDefine.GRAXY, _
                                 csvData As clsDefine.CsvData, Optional bHikaku As Boolean = False) As Boolean

        ' Draws current-voltage curves on group 0 and power-voltage curves on group 1 for the
        ' selected channels, with optional corrected curves, then fills the value labels. It also
        ' stores the axis extents in GraXY for a later GraphDisp_P1_DF call. Returns True when
        ' drawing completes. If the irradiance and temperature check fails, it shows the message,
        ' clears the chart and returns False with GraXY untouched.
        Dim ds1 As New C1.Win.C1Chart.ChartDataSeries
        Dim ds2 As New C1.Win.C1Chart.ChartDataSeries

        Dim dMax_X As Double
        Dim dMin_X As Double
        Dim dMax_Y1 As Double
        Dim dMax_Y2 As Double
        Dim dMax As Double
        Dim dWkMin_X As Double
        Dim dWkMax_X As Double

        Dim fm As System.Drawing.Font
        Dim sMsg As String
        Dim bRtn As Boolean

        Dim iSymbolStyle As Integer 'ChartSymbolStyle
        Dim iLinePattern As Integer 'ChartLinePattern

        sMsg = ""
        bRtn = False

        CChart.ChartGroups(0).ChartData.SeriesList.Clear()
        CChart.ChartGroups(1).ChartData.SeriesList.Clear()

        CChart.ChartArea.AxisX.GridMajor.Color = Color.DarkGray
        CChart.ChartArea.AxisY.GridMajor.Color = Color.DarkGray
        CChart.ChartArea.AxisY2.GridMajor.Color = Color.DarkSlateGray

        fm = New System.Drawing.Font("MS UI Gothic", 9, Drawing.FontStyle.Regular)

        CChart.ChartArea.AxisX.Font = fm
        CChart.ChartArea.AxisY.Font = fm
        CChart.ChartArea.AxisY2.Font = fm

        CChart.ChartArea.PlotArea.BackColor = Color.Black

        ' X limits start at 0 and are replaced at the end from the data; on the early error exit
        ' they stay at 0.
        CChart.ChartArea.AxisX.Min = 0
        CChart.ChartArea.AxisX.Max = 0
        CChart.ChartArea.AxisY.Min = 0
        CChart.ChartArea.AxisY2.Min = 0

        iSymbolStyle = 0 'ChartSymbolStyle.None
        iLinePattern = 0 'LinePatternEnum.Solid

        Dim GaKijyun As clsDefine.DTKijun
        ' These work arrays are reused by every uncorrected series; each fill resizes them to the
        ' row count.
        Dim gaXData(0) As Double
        Dim gaYData(0) As Double
        ' Four slots, 0 to 3 for ST1 to ST4, hold the corrected voltage and current arrays so
        ' setLabel_SokuteiData can derive figures from them after drawing.
        ReDim GaKijyun.STData(3)

        ' Extents are merged over every series drawn in this call, starting from 99999.9 for the
        ' minimum and 0 for the maxima.
        dMin_X = 99999.9
        dMax_X = 0
        dMax_Y1 = 0
        dMax_Y2 = 0

        If GraPara_P1.iIV = 1 Then
            If GraPara_P1.iKihon = 1 Then
                ' Channel columns start at 0, 4, 8 and 12, four columns per channel, unlike the
                ' three-column layout read by GraphDisp_VA.
                If GraPara_P1.iST1 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Yellow, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataXY(csvData, gaXData, gaYData, 0, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
                If GraPara_P1.iST2 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Cyan, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataXY(csvData, gaXData, gaYData, 4, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
                If GraPara_P1.iST3 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Red, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataXY(csvData, gaXData, gaYData, 8, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
                If GraPara_P1.iST4 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Green, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataXY(csvData, gaXData, gaYData, 12, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If

                CChart.ChartArea.AxisY.GridMajor.Visible = True
                CChart.ChartArea.AxisY.Text = "電流(A)"

                ' When corrected curves are drawn as well, this legend moves to slot 3 so that
                ' slot 4 is left for the corrected one.
                If GraPara_P1.iKiso = 1 Then
                    frmGra.lblHanreiKihon.Top = Hanrei_top
                    frmGra.lblHanreiKihon.Left = Hanrei3_Left
                    frmGra.lblHanreiKihon.Visible = True
                Else
                    frmGra.lblHanreiIV.Top = Hanrei_top
                    frmGra.lblHanreiIV.Left = Hanrei1_Left
                    frmGra.lblHanreiIV.Visible = True
                End If

            End If
            If GraPara_P1.iKiso = 1 Then
                '日射量、温度が設定されているか
                If chkKisoData(csvData, sMsg) = False Then
                    ' Exiting here leaves the result at its default False and skips the label
                    ' filling and the GraXY update below.
                    frmGra.MsgOut(frmGra.lblMsg, "ERR", sMsg)
                    clearGraph(CChart)
                    Exit Function
                End If
                'R5.3.14基本特性と基準特性の場合は、折れ線NG
                If GraPara_P1.iKihon = 1 Then
                    iLinePattern = 2
                Else
                    iLinePattern = 0
                End If

                ' The pattern finally applied to the corrected curves is 0 when bHikaku is set and
                ' 2 otherwise.
                If bHikaku = True Then
                    iLinePattern = 0
                Else
                    iLinePattern = 2
                End If

                If GraPara_P1.iST1 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Yellow, 1, iLinePattern, iSymbolStyle, ds1)
                    ' Passing the GaKijyun slot arrays ByRef is what stores the corrected values.
                    ' The column base 0, 4, 8 or 12 selects the data, while slot 0 to 3 selects
                    ' where it is kept.
                    setChartDataKiso(csvData, PanelInf, GaKijyun.STData(0).dVlt, GaKijyun.STData(0).dCrt, 0, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
                If GraPara_P1.iST2 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Cyan, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataKiso(csvData, PanelInf, GaKijyun.STData(1).dVlt, GaKijyun.STData(1).dCrt, 4, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
                If GraPara_P1.iST3 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Red, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataKiso(csvData, PanelInf, GaKijyun.STData(2).dVlt, GaKijyun.STData(2).dCrt, 8, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
                If GraPara_P1.iST4 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Green, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataKiso(csvData, PanelInf, GaKijyun.STData(3).dVlt, GaKijyun.STData(3).dCrt, 12, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If

                CChart.ChartArea.AxisY.GridMajor.Visible = True
                CChart.ChartArea.AxisY.Text = "電流(A)"

                '点検基本と基準特性のとき、基準特性のラベルは点検基本に非表示
                If GraPara_P1.iKihon = 1 Then
                    frmGra.lblHanreiKiso.Top = Hanrei_top
                    frmGra.lblHanreiKiso.Left = Hanrei4_Left
                    frmGra.lblHanreiKiso.Visible = True
                ElseIf bHikaku = False Then
                    '基準特性のみ  基準データ比較のとき表示する
                    frmGra.lblHanreiKiso.Top = Hanrei_top
                    frmGra.lblHanreiKiso.Left = Hanrei4_Left
                    frmGra.lblHanreiKiso.Visible = True
                End If

                '点検基本と基準、比較
                If bHikaku = True Then
                    frmGra.lblHanreiKihon.Top = Hanrei_top
                    frmGra.lblHanreiKihon.Left = Hanrei4_Left
                    frmGra.lblHanreiKihon.Visible = True
                End If
            End If
        End If

        ' Power curves use whatever line pattern the corrected block left, so they are dashed when
        ' corrected curves were drawn without bHikaku.
        If GraPara_P1.iPV = 1 Then
            If GraPara_P1.iST1 = 1 Then
                ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                setChartSeries(Color.Yellow, 2, iLinePattern, iSymbolStyle, ds2)
                setChartDataXY2(csvData, gaXData, gaYData, 0, ds2, dWkMin_X, dWkMax_X, dMax)
                dMax_Y2 = Math.Max(dMax_Y2, dMax)
                dMin_X = Math.Min(dMin_X, dWkMin_X)
                dMax_X = Math.Max(dMax_X, dWkMax_X)
                CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
            End If
            If GraPara_P1.iST2 = 1 Then
                ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                setChartSeries(Color.Cyan, 2, iLinePattern, iSymbolStyle, ds2)
                setChartDataXY2(csvData, gaXData, gaYData, 4, ds2, dWkMin_X, dWkMax_X, dMax)
                dMax_Y2 = Math.Max(dMax_Y2, dMax)
                dMin_X = Math.Min(dMin_X, dWkMin_X)
                dMax_X = Math.Max(dMax_X, dWkMax_X)
                CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
            End If
            If GraPara_P1.iST3 = 1 Then
                ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                setChartSeries(Color.Red, 2, iLinePattern, iSymbolStyle, ds2)
                setChartDataXY2(csvData, gaXData, gaYData, 8, ds2, dWkMin_X, dWkMax_X, dMax)
                dMax_Y2 = Math.Max(dMax_Y2, dMax)
                dMin_X = Math.Min(dMin_X, dWkMin_X)
                dMax_X = Math.Max(dMax_X, dWkMax_X)
                CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
            End If
            If GraPara_P1.iST4 = 1 Then
                ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                setChartSeries(Color.Green, 2, iLinePattern, iSymbolStyle, ds2)
                setChartDataXY2(csvData, gaXData, gaYData, 12, ds2, dWkMin_X, dWkMax_X, dMax)
                dMax_Y2 = Math.Max(dMax_Y2, dMax)
                dMin_X = Math.Min(dMin_X, dWkMin_X)
                dMax_X = Math.Max(dMax_X, dWkMax_X)
                CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
            End If
            ' Power always goes to group 1, so the Y2 grid and title are set whenever iPV is 1.
            CChart.ChartArea.AxisY2.GridMajor.Visible = True
            CChart.ChartArea.AxisY2.Text = "電力(W)"

            frmGra.lblHanreiPV.Top = Hanrei_top
            frmGra.lblHanreiPV.Left = Hanrei2_Left
            frmGra.lblHanreiPV.Visible = True
        End If

        ' Labels are filled before the axis limits are set. Whenever iIV and iKiso are both 1,
        ' GaKijyun must hold corrected arrays for every selected channel.
        setLabel_SokuteiData(GraPara_P1, csvData, GaKijyun)
        ' The stored extents are unpadded; GraphDisp_P1_DF reads them back and applies its own
        ' padding.
        GraXY.dX_MIN = dMin_X
        GraXY.dX_MAX = dMax_X
        GraXY.dY_MIN = 0
        GraXY.dY_MAX = dMax_Y1
        GraXY.dY2_MIN = 0
        GraXY.dY2_MAX = dMax_Y2

        CChart.ChartArea.AxisY.Max = dMax_Y1 * 1.1
        CChart.ChartArea.AxisY2.Max = dMax_Y2 * 1.1
        ' Five percent margin on each side of X: voltages from 2 to 42 give limits of 1.9 and
        ' 44.1.
        CChart.ChartArea.AxisX.Min = dMin_X * 0.95
        CChart.ChartArea.AxisX.Max = dMax_X * 1.05

        CChart.ChartArea.AxisX.GridMajor.Visible = True
        CChart.ChartArea.AxisX.AnnoFormat = C1.Win.C1Chart.FormatEnum.NumericManual
        CChart.ChartArea.AxisX.AnnoFormatString = ""
        CChart.ChartArea.AxisX.Text = "電圧(V)"

        bRtn = True
        ds1 = Nothing
        ds2 = Nothing

        GraphDisp_P1 = bRtn
    End Function
    ''' <summary>
    ''' Empties both series groups and hides all eight legend labels. Axis limits, value labels and
    ''' the data group boxes are left as they are.
    ''' </summary>
    Private Sub clearGraph(CChart As C1.Win.C1Chart.C1Chart)
        CChart.ChartGroups(0).ChartData.SeriesList.Clear()
        CChart.ChartGroups(1).ChartData.SeriesList.Clear()
        frmGra.lblHanreiDenatu.Visible = False
        frmGra.lblHanreiDenryoku.Visible = False
        frmGra.lblHanreiDenryu.Visible = False
        frmGra.lblHanreiIV.Visible = False
        frmGra.lblHanreiPV.Visible = False
        frmGra.lblHanreiKihon.Visible = False
        frmGra.lblHanreiHikaku.Visible = False
        frmGra.lblHanreiKiso.Visible = False
    End Sub

    '最大比率の取得=>負荷RT/短絡RT
    Private Function getHiritu(csvData As clsDefine.CsvData) As Double
        ' Reads columns 2, 6, 10 and 14 of row 0, one per channel, and skips negative cells.
        ' Returns the smallest as a percentage of the largest, rounded to one decimal. Example:
        ' 173.46 and 200 give 86.73; times 10 is 867.3, which becomes the Integer 867, then 86.7.
        ' Returns 0 if a counted cell is 0 or if no cell is non-negative, since dMax_RT then stays
        ' 0.
        Dim dtemp As Double
        Dim dMax_RT As Double = 0
        Dim dMin_RT As Double = 99999.9
        Dim dhiritu As Double = 0
        Dim iGaku As Integer

        'S1～S4
        For i = 0 To 3
            'RT1短絡、負荷、RT2短絡、負荷・・・・RTn
            If csvData.tData(0).fData(i * 4 + 2) >= 0 Then
                dMax_RT = Math.Max(dMax_RT, csvData.tData(0).fData(i * 4 + 2))
                dMin_RT = Math.Min(dMin_RT, csvData.tData(0).fData(i * 4 + 2))
            End If
        Next
        If dMin_RT = 0 Or dMax_RT = 0 Then
            dhiritu = 0
        Else
            dtemp = dMin_RT / dMax_RT * 100
            ' Assigning a Double to an Integer rounds to the nearest whole number, with halves
            ' going to the even neighbour, so 867.5 becomes 868 and 866.5 becomes 866.
            iGaku = dtemp * 10
            dhiritu = iGaku / 10

        End If
        getHiritu = dhiritu
    End Function
    '--------------------------------------------------------------------------------------
    '機能：点検（基本、基準）用のデータチェック（日射量・温度）
    '引数：csvData     CsvData CSVファイルのデータ
    '      sMsg        String　エラー時の戻り値
    '------------- 戻り値 ---------------------------------------------------------------
    '省略
    '--------------------------------------------------------------------------------------
    Private Function chkKisoData(csvData As clsDefine.CsvData, ByRef sMsg As String) As Boolean
        ' Checks irradiance first and then temperature, using the first four characters of
        ' Header4(1) and Header4(3), and stops at the first problem with its message in sMsg.
        ' Irradiance must be non-blank, numeric and above 0, which keeps setChartDataKiso's
        ' division by it defined. Temperature only has to parse, so 0 or a negative value passes.
        Dim bReturn As Boolean = True
        Dim sBuf As String
        Dim dSokutei As Double

        sMsg = ""
        sBuf = csvData.Header4(1).Substring(0, 4)
        If sBuf.Trim = "" Then
            sMsg = "「日射量」 が未設定の為、" & "基準特性を算出できません。"
        ElseIf Double.TryParse(sBuf, dSokutei) = False Then
            sMsg = "「日射量」 の値が未設定か異常の為、" & "基準特性を算出できません。"
        ElseIf dSokutei <= 0 Then
            sMsg = "「日射量」 に０が設定されている為、" & "基準特性を算出できません。"
        Else
            sBuf = csvData.Header4(3).Substring(0, 4)
            If sBuf.Trim = "" Then
                sMsg = "「温度」 が未設定の為、" & "基準特性を算出できません。"
            ElseIf Double.TryParse(sBuf, dSokutei) = False Then
                sMsg = "「温度」 の値が未設定か異常の為、" & "基準特性を算出できません。"
            Else
                ' The jump skips the line that sets the failure result, so only the fully valid
                ' path returns True.
                GoTo Ok_Exit
            End If
        End If

        bReturn = False
Ok_Exit:
        chkKisoData = bReturn

    End Function
    Public Function GraphDisp_P1_DF(CChart As C1.Win.C1Chart.C1Chart, _
                                    GraPara_P1 As clsDefine.GRAPARA_P1, _
                                    PanelInf As clsDefine.PANEL, _
                                    GraXY As clsDefine.GRAXY, _
                                    csvData As clsDefine.CsvData) As Boolean
        ' Overlays dashed curves for csvData onto a chart already drawn by GraphDisp_P1. Series
        ' lists are not cleared, and the extents start from the values GraphDisp_P1 wrote to GraXY
        ' and widen to fit the new data. The value labels are not refilled, so they keep the first
        ' data set's figures. On a failed irradiance or temperature check it clears the whole
        ' chart, including the first data set, and returns False.
        Dim ds1 As New C1.Win.C1Chart.ChartDataSeries
        Dim ds2 As New C1.Win.C1Chart.ChartDataSeries

        Dim dMin_X As Double
        Dim dMax_X As Double
        Dim dMax_Y1 As Double
        Dim dMax_Y2 As Double
        Dim dMax As Double
        Dim dWkMin_X As Double
        Dim dWkMax_X As Double
        Dim bRtn As Boolean
        Dim iSymbolStyle As Integer 'ChartSymbolStyle
        Dim iLinePattern As Integer 'ChartLinePattern


        bRtn = False
        Dim sMsg As String = ""

        iLinePattern = 2 'LinePatternEnum.Dash
        iSymbolStyle = 0 'ChartSymbolStyle.None

        ' One pair of work arrays serves every series here, including the corrected curves, so no
        ' corrected values are kept once each series is built.
        Dim xData(0) As Double
        Dim yData(0) As Double

        ' Seeding from GraXY makes the final axes cover both data sets: a Y maximum of 8 from the
        ' first call and 9 from this one yields an axis maximum of 9.9.
        dMin_X = GraXY.dX_MIN
        dMax_X = GraXY.dX_MAX
        dMax_Y1 = GraXY.dY_MAX
        dMax_Y2 = GraXY.dY2_MAX
        ' The flags work as in GraphDisp_P1: iIV gates the current curves, iKihon the uncorrected
        ' ones and iKiso the corrected ones, while iPV gates power on group 1.
        If GraPara_P1.iIV = 1 Then
            If GraPara_P1.iKihon = 1 Then
                If GraPara_P1.iST1 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Yellow, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataXY(csvData, xData, yData, 0, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
                If GraPara_P1.iST2 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Cyan, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataXY(csvData, xData, yData, 4, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
                If GraPara_P1.iST3 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Red, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataXY(csvData, xData, yData, 8, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
                If GraPara_P1.iST4 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Green, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataXY(csvData, xData, yData, 12, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If

                If GraPara_P1.iKiso = 1 Then
                    frmGra.lblHanreiKihon.Top = Hanrei_top
                    frmGra.lblHanreiKihon.Left = Hanrei3_Left
                    frmGra.lblHanreiKihon.Visible = True
                Else
                    frmGra.lblHanreiIV.Top = Hanrei_top
                    frmGra.lblHanreiIV.Left = Hanrei1_Left
                    frmGra.lblHanreiIV.Visible = True
                End If
            End If
            ' The check runs before any corrected series is added, but on failure clearGraph also
            ' removes the uncorrected series added above and everything GraphDisp_P1 drew.
            If GraPara_P1.iKiso = 1 Then
                '日射量、温度が設定されているか
                If chkKisoData(csvData, sMsg) = False Then
                    frmGra.MsgOut(frmGra.lblMsg, "ERR", sMsg)
                    clearGraph(CChart)
                    Exit Function
                End If

                If GraPara_P1.iST1 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Yellow, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataKiso(csvData, PanelInf, xData, yData, 0, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
                If GraPara_P1.iST2 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Cyan, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataKiso(csvData, PanelInf, xData, yData, 4, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
                If GraPara_P1.iST3 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Red, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataKiso(csvData, PanelInf, xData, yData, 8, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
                If GraPara_P1.iST4 = 1 Then
                    ds1 = CChart.ChartGroups(0).ChartData.SeriesList.AddNewSeries()
                    setChartSeries(Color.Green, 1, iLinePattern, iSymbolStyle, ds1)
                    setChartDataKiso(csvData, PanelInf, xData, yData, 12, ds1, dWkMin_X, dWkMax_X, dMax)
                    dMax_Y1 = Math.Max(dMax_Y1, dMax)
                    dMin_X = Math.Min(dMin_X, dWkMin_X)
                    dMax_X = Math.Max(dMax_X, dWkMax_X)
                    CChart.ChartGroups(0).ChartData.SeriesList.Add(ds1)
                End If
            End If
        End If

        If GraPara_P1.iPV = 1 Then
            If GraPara_P1.iST1 = 1 Then
                ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                setChartSeries(Color.Yellow, 2, iLinePattern, iSymbolStyle, ds2)
                setChartDataXY2(csvData, xData, yData, 0, ds2, dWkMin_X, dWkMax_X, dMax)
                dMax_Y2 = Math.Max(dMax_Y2, dMax)
                dMin_X = Math.Min(dMin_X, dWkMin_X)
                dMax_X = Math.Max(dMax_X, dWkMax_X)
                CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
            End If
            If GraPara_P1.iST2 = 1 Then
                ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                setChartSeries(Color.Cyan, 2, iLinePattern, iSymbolStyle, ds2)
                setChartDataXY2(csvData, xData, yData, 4, ds2, dWkMin_X, dWkMax_X, dMax)
                dMax_Y2 = Math.Max(dMax_Y2, dMax)
                dMin_X = Math.Min(dMin_X, dWkMin_X)
                dMax_X = Math.Max(dMax_X, dWkMax_X)
                CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
            End If
            If GraPara_P1.iST3 = 1 Then
                ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                setChartSeries(Color.Red, 2, iLinePattern, iSymbolStyle, ds2)
                setChartDataXY2(csvData, xData, yData, 8, ds2, dWkMin_X, dWkMax_X, dMax)
                dMax_Y2 = Math.Max(dMax_Y2, dMax)
                dMin_X = Math.Min(dMin_X, dWkMin_X)
                dMax_X = Math.Max(dMax_X, dWkMax_X)
                CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
            End If
            If GraPara_P1.iST4 = 1 Then
                ds2 = CChart.ChartGroups(1).ChartData.SeriesList.AddNewSeries()
                setChartSeries(Color.Green, 2, iLinePattern, iSymbolStyle, ds2)
                setChartDataXY2(csvData, xData, yData, 12, ds2, dWkMin_X, dWkMax_X, dMax)
                dMax_Y2 = Math.Max(dMax_Y2, dMax)
                dMin_X = Math.Min(dMin_X, dWkMin_X)
                dMax_X = Math.Max(dMax_X, dWkMax_X)

                CChart.ChartGroups(1).ChartData.SeriesList.Add(ds2)
            End If
        End If

        ' Legends for the first and second data sets are always shown, in slots 3 and 4, whatever
        ' flags were passed.
        frmGra.lblHanreiKihon.Top = Hanrei_top
        frmGra.lblHanreiKihon.Left = Hanrei3_Left
        frmGra.lblHanreiKihon.Visible = True
        '点検基本と基準、比較
        frmGra.lblHanreiHikaku.Top = Hanrei_top
        frmGra.lblHanreiHikaku.Left = Hanrei4_Left
        frmGra.lblHanreiHikaku.Visible = True

        CChart.ChartArea.AxisX.AnnoFormat = C1.Win.C1Chart.FormatEnum.NumericManual
        CChart.ChartArea.AxisX.AnnoFormatString = ""

        ' Y and X limits get the same padding as in GraphDisp_P1, now applied to the merged
        ' extents.
        CChart.ChartArea.AxisY.Max = dMax_Y1 * 1.1
        CChart.ChartArea.AxisY2.Max = dMax_Y2 * 1.1

        CChart.ChartArea.AxisX.Min = dMin_X * 0.95
        CChart.ChartArea.AxisX.Max = dMax_X * 1.05

        bRtn = True
        ds1 = Nothing
        ds2 = Nothing

        GraphDisp_P1_DF = bRtn
    End Function
    ''' <summary>
    ''' Finds the row where corrected current times corrected voltage in slot nIndex is largest.
    ''' Only a strictly larger product replaces the best, so ties keep the earliest row and a curve
    ''' with no positive product returns 0. Here nIndex is the GaKijyun slot 0 to 3, not a column
    ''' base.
    ''' </summary>
    Private Sub getMaxPowerInfo(csvData As clsDefine.CsvData, nIndex As Integer, ByRef iArrNo As Integer, stkijun As clsDefine.DTKijun)
        Dim dPmax As Double
        Dim dNowPower As Double

        ' Starting at 0 means a product must be positive to count at all.
        dPmax = 0
        iArrNo = 0
        For i = 0 To csvData.iDtCnt - 1
            dNowPower = stkijun.STData(nIndex).dCrt(i) * stkijun.STData(nIndex).dVlt(i)
            If dNowPower > dPmax Then
                dPmax = dNowPower
                iArrNo = i
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the figures for each selected channel from fixed CSV cells. When corrected curves
    ''' were drawn, it derives the same figures from the GaKijyun arrays. Finally it shows one of
    ''' the two data group boxes.
    ''' </summary>
    Private Sub setLabel_SokuteiData(GraPara_P1 As clsDefine.GRAPARA_P1, _
                                           csvData As clsDefine.CsvData, stkijun As clsDefine.DTKijun)
        Dim dFF_KJ As Double
        Dim dPm_KJ As Double
        Dim dIsc_KJ As Double
        Dim dVoc_KJ As Double
        Dim dIpm_KJ As Double
        Dim dVpm_KJ As Double
        Dim dDenryoku_KJ As Double
        Dim nIndex As Integer

        '実測データ
        If GraPara_P1.iST1 = 1 Then
            ' For channel k (0 to 3): row 0 columns 4k+3, 4k+1 and 4k+2 feed the FF, Voc and Pm
            ' labels; the last row's column 4k feeds Isc; row 1 columns 4k+2 and 4k+3 feed Ipm and
            ' Vpm.
            frmGra.lblST1FF.Text = csvData.tData(0).fData(3).ToString("F2")
            frmGra.lblST1Isc.Text = csvData.tData(csvData.iDtCnt - 1).fData(0).ToString("F2")
            frmGra.lblST1Voc.Text = csvData.tData(0).fData(1).ToString("F1")
            frmGra.lblST1Pm.Text = csvData.tData(0).fData(2).ToString("F1")
            ' Row 1 is read only when it exists, so with a single row the Ipm and Vpm labels keep
            ' their previous text.
            If csvData.iDtCnt > 1 Then
                frmGra.lblST1Ipm.Text = csvData.tData(1).fData(2).ToString("F2")
                frmGra.lblST1Vpm.Text = csvData.tData(1).fData(3).ToString("F1")
            End If
        End If
        If GraPara_P1.iST2 = 1 Then
            frmGra.lblST2FF.Text = csvData.tData(0).fData(7).ToString("F2")
            frmGra.lblST2Isc.Text = csvData.tData(csvData.iDtCnt - 1).fData(4).ToString("F2")
            frmGra.lblST2Voc.Text = csvData.tData(0).fData(5).ToString("F1")
            frmGra.lblST2Pm.Text = csvData.tData(0).fData(6).ToString("F1")
            If csvData.iDtCnt > 1 Then
                frmGra.lblST2Ipm.Text = csvData.tData(1).fData(6).ToString("F2")
                frmGra.lblST2Vpm.Text = csvData.tData(1).fData(7).ToString("F1")
            End If
        End If
        If GraPara_P1.iST3 = 1 Then
            frmGra.lblST3FF.Text = csvData.tData(0).fData(11).ToString("F2")
            frmGra.lblST3Isc.Text = csvData.tData(csvData.iDtCnt - 1).fData(8).ToString("F2")
            frmGra.lblST3Voc.Text = csvData.tData(0).fData(9).ToString("F1")
            frmGra.lblST3Pm.Text = csvData.tData(0).fData(10).ToString("F1")
            If csvData.iDtCnt > 1 Then
                frmGra.lblST3Ipm.Text = csvData.tData(1).fData(10).ToString("F2")
                frmGra.lblST3Vpm.Text = csvData.tData(1).fData(11).ToString("F1")
            End If
        End If

        If GraPara_P1.iST4 = 1 Then
            frmGra.lblST4FF.Text = csvData.tData(0).fData(15).ToString("F2")
            frmGra.lblST4Isc.Text = csvData.tData(csvData.iDtCnt - 1).fData(12).ToString("F2")
            frmGra.lblST4Voc.Text = csvData.tData(0).fData(13).ToString("F1")
            frmGra.lblST4Pm.Text = csvData.tData(0).fData(14).ToString("F1")
            If csvData.iDtCnt > 1 Then
                frmGra.lblST4Ipm.Text = csvData.tData(1).fData(14).ToString("F2")
                frmGra.lblST4Vpm.Text = csvData.tData(1).fData(15).ToString("F1")
            End If
        End If
        ' The ratio is a Double assigned straight to Text, so it shows with default formatting,
        ' such as 86.7 or 0.
        frmGra.lblSaidaiHiritu.Text = getHiritu(csvData)

        '基準特性
        If GraPara_P1.iIV = 1 And GraPara_P1.iKiso = 1 Then

            ' The GaKijyun arrays are filled only when the corrected curves were drawn, under the
            ' same iIV and iKiso flags that guard this block.
            If GraPara_P1.iST1 = 1 Then
                ' Isc is taken from the last corrected current and Voc from the first corrected
                ' voltage, matching the rows used for the uncorrected figures. Ipm and Vpm come
                ' from the maximum-power row.
                getMaxPowerInfo(csvData, 0, nIndex, stkijun)
                dIsc_KJ = stkijun.STData(0).dCrt(csvData.iDtCnt - 1)
                dVoc_KJ = stkijun.STData(0).dVlt(0)
                dIpm_KJ = stkijun.STData(0).dCrt(nIndex)
                dVpm_KJ = stkijun.STData(0).dVlt(nIndex)
                dPm_KJ = dIpm_KJ * dVpm_KJ
                dDenryoku_KJ = dIsc_KJ * dVoc_KJ

                ' The zero check avoids dividing by zero when Isc or Voc is 0. Example: Ipm 7 and
                ' Vpm 35 give Pm 245; Isc 8 and Voc 42 give 336; FF is 245 / 336 = 0.729, shown as
                ' 0.73.
                If dDenryoku_KJ = 0 Then
                    dFF_KJ = 0
                Else
                    dFF_KJ = dPm_KJ / (dIsc_KJ * dVoc_KJ)
                End If
                frmGra.lblST1FF_KJ.Text = dFF_KJ.ToString("F2")
                frmGra.lblST1Isc_KJ.Text = dIsc_KJ.ToString("F2")
                frmGra.lblST1Voc_KJ.Text = dVoc_KJ.ToString("F1")
                frmGra.lblST1Pm_KJ.Text = dPm_KJ.ToString("F1")
                frmGra.lblST1Ipm_KJ.Text = dIpm_KJ.ToString("F2")
                frmGra.lblST1Vpm_KJ.Text = dVpm_KJ.ToString("F1")
            End If
            If GraPara_P1.iST2 = 1 Then
                getMaxPowerInfo(csvData, 1, nIndex, stkijun)
                dIsc_KJ = stkijun.STData(1).dCrt(csvData.iDtCnt - 1)
                dVoc_KJ = stkijun.STData(1).dVlt(0)
                dIpm_KJ = stkijun.STData(1).dCrt(nIndex)
                dVpm_KJ = stkijun.STData(1).dVlt(nIndex)
                dPm_KJ = dIpm_KJ * dVpm_KJ
                dDenryoku_KJ = dIsc_KJ * dVoc_KJ

                If dDenryoku_KJ = 0 Then
                    dFF_KJ = 0
                Else
                    dFF_KJ = dPm_KJ / (dIsc_KJ * dVoc_KJ)
                End If

                frmGra.lblST2FF_KJ.Text = dFF_KJ.ToString("F2")
                frmGra.lblST2Isc_KJ.Text = dIsc_KJ.ToString("F2")
                frmGra.lblST2Voc_KJ.Text = dVoc_KJ.ToString("F1")
                frmGra.lblST2Pm_KJ.Text = dPm_KJ.ToString("F1")
                frmGra.lblST2Ipm_KJ.Text = dIpm_KJ.ToString("F2")
                frmGra.lblST2Vpm_KJ.Text = dVpm_KJ.ToString("F1")
            End If
            If GraPara_P1.iST3 = 1 Then
                getMaxPowerInfo(csvData, 2, nIndex, stkijun)
                dIsc_KJ = stkijun.STData(2).dCrt(csvData.iDtCnt - 1)
                dVoc_KJ = stkijun.STData(2).dVlt(0)
                dIpm_KJ = stkijun.STData(2).dCrt(nIndex)
                dVpm_KJ = stkijun.STData(2).dVlt(nIndex)
                dPm_KJ = dIpm_KJ * dVpm_KJ
                dDenryoku_KJ = dIsc_KJ * dVoc_KJ

                If dDenryoku_KJ = 0 Then
                    dFF_KJ = 0
                Else
                    dFF_KJ = dPm_KJ / (dIsc_KJ * dVoc_KJ)
                End If

                frmGra.lblST3FF_KJ.Text = dFF_KJ.ToString("F2")
                frmGra.lblST3Isc_KJ.Text = dIsc_KJ.ToString("F2")
                frmGra.lblST3Voc_KJ.Text = dVoc_KJ.ToString("F1")
                frmGra.lblST3Pm_KJ.Text = dPm_KJ.ToString("F1")
                frmGra.lblST3Ipm_KJ.Text = dIpm_KJ.ToString("F2")
                frmGra.lblST3Vpm_KJ.Text = dVpm_KJ.ToString("F1")
            End If
            If GraPara_P1.iST4 = 1 Then
                getMaxPowerInfo(csvData, 3, nIndex, stkijun)
                dIsc_KJ = stkijun.STData(3).dCrt(csvData.iDtCnt - 1)
                dVoc_KJ = stkijun.STData(3).dVlt(0)
                dIpm_KJ = stkijun.STData(3).dCrt(nIndex)
                dVpm_KJ = stkijun.STData(3).dVlt(nIndex)
                dPm_KJ = dIpm_KJ * dVpm_KJ
                dDenryoku_KJ = dIsc_KJ * dVoc_KJ

                If dDenryoku_KJ = 0 Then
                    dFF_KJ = 0
                Else
                    dFF_KJ = dPm_KJ / (dIsc_KJ * dVoc_KJ)
                End If
                frmGra.lblST4FF_KJ.Text = dFF_KJ.ToString("F2")
                frmGra.lblST4Isc_KJ.Text = dIsc_KJ.ToString("F2")
                frmGra.lblST4Voc_KJ.Text = dVoc_KJ.ToString("F1")
                frmGra.lblST4Pm_KJ.Text = dPm_KJ.ToString("F1")
                frmGra.lblST4Ipm_KJ.Text = dIpm_KJ.ToString("F2")
                frmGra.lblST4Vpm_KJ.Text = dVpm_KJ.ToString("F1")
            End If

        End If


        ' Only when corrected curves are shown without uncorrected ones does the grpKijunData box
        ' replace grpKihonData; both sit at the same position.
        If GraPara_P1.iKihon = 0 And GraPara_P1.iKiso = 1 Then
            frmGra.grpKihonData.Visible = False
            frmGra.grpKijunData.Top = GrpboxTop
            frmGra.grpKijunData.Left = GrpboxLeft
            frmGra.grpKijunData.Visible = True
        Else
            frmGra.grpKihonData.Top = GrpboxTop
            frmGra.grpKihonData.Left = GrpboxLeft
            frmGra.grpKihonData.Visible = True
            frmGra.grpKijunData.Visible = False
        End If
    End Sub
End Class
