' Stand-in for the ComponentOne chart control (C1.Win.C1Chart), which no registry serves here.
' It holds only the members that clsGraph and frmGraph call, and paints plainly: the plot area,
' grid lines, axis titles and each series as a polyline (group 0 against AxisY, group 1 against
' AxisY2; dates as OADate).
Namespace C1.Win.C1Chart

    Public Enum FormatEnum
        NumericManual
        DateManual
    End Enum

    Public Class C1Chart
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>
        ''' Setting PropBag only stores the string here, while the real C1Chart loads the chart
        ''' layout saved in it.
        ''' </summary>
        Public Property PropBag As String
        Public ReadOnly ChartGroups As New List(Of ChartGroup) From {New ChartGroup(), New ChartGroup()}
        Public ReadOnly ChartArea As New ChartArea()

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            For Each grp In ChartGroups
                AddHandler grp.ChartData.SeriesList.Changed, Sub() Invalidate()
            Next
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(BackColor)
            Dim plot As New Rectangle(60, 15, Math.Max(1, Width - 120), Math.Max(1, Height - 55))
            Using b As New SolidBrush(ChartArea.PlotArea.BackColor)
                g.FillRectangle(b, plot)
            End Using

            Dim xr = Range(ChartArea.AxisX, 0, True)
            Dim y1 = Range(ChartArea.AxisY, 0, False)
            Dim y2 = Range(ChartArea.AxisY2, 1, False)

            DrawGrid(g, plot, ChartArea.AxisX, xr, True)
            DrawGrid(g, plot, ChartArea.AxisY, y1, False)
            DrawGrid(g, plot, ChartArea.AxisY2, y2, False)
            DrawAnnotations(g, plot, xr, y1, y2)

            For i = 0 To ChartGroups.Count - 1
                Dim yr = If(i = 0, y1, y2)
                For Each ds In ChartGroups(i).ChartData.SeriesList
                    DrawSeries(g, plot, ds, xr, yr)
                Next
            Next
        End Sub

        ' The axis's own Min and Max when they make a range, else the range of the data.
        Private Function Range(axis As Axis, group As Integer, isX As Boolean) As Double()
            If axis.Max > axis.Min Then Return {axis.Min, axis.Max}
            Dim lo = Double.MaxValue, hi = Double.MinValue
            For i = 0 To ChartGroups.Count - 1
                If Not isX AndAlso i <> group Then Continue For
                For Each ds In ChartGroups(i).ChartData.SeriesList
                    For Each v In If(isX, ds.X.Values, ds.Y.Values)
                        lo = Math.Min(lo, v) : hi = Math.Max(hi, v)
                    Next
                Next
            Next
            If lo > hi Then Return {0, 1}
            If Not isX AndAlso axis.Min <= lo Then lo = axis.Min
            If hi <= lo Then hi = lo + 1
            Return {lo, hi}
        End Function

        Private Sub DrawGrid(g As Graphics, plot As Rectangle, axis As Axis, r As Double(), isX As Boolean)
            If Not axis.GridMajor.Visible Then Return
            Using p As New Pen(axis.GridMajor.Color) With {.DashStyle = Drawing2D.DashStyle.Dot}
                For k = 1 To 4
                    If isX Then
                        Dim x = plot.Left + plot.Width * k \ 5
                        g.DrawLine(p, x, plot.Top, x, plot.Bottom)
                    Else
                        Dim y = plot.Bottom - plot.Height * k \ 5
                        g.DrawLine(p, plot.Left, y, plot.Right, y)
                    End If
                Next
            End Using
        End Sub

        Private Sub DrawAnnotations(g As Graphics, plot As Rectangle, xr As Double(), y1 As Double(), y2 As Double())
            Dim ax = ChartArea.AxisX
            Using b As New SolidBrush(ForeColor)
                For k = 0 To 5
                    Dim v = xr(0) + (xr(1) - xr(0)) * k / 5
                    Dim s As String
                    If ax.AnnoFormat = FormatEnum.DateManual Then
                        s = DateTime.FromOADate(v).ToString(If(ax.AnnoFormatString, "HH:mm"))
                    Else
                        s = v.ToString(If(String.IsNullOrEmpty(ax.AnnoFormatString), "0.#", ax.AnnoFormatString))
                    End If
                    g.DrawString(s, If(ax.Font, Font), b, plot.Left + plot.Width * k \ 5 - 12, plot.Bottom + 2)
                    g.DrawString((y1(0) + (y1(1) - y1(0)) * k / 5).ToString("0.#"), If(ChartArea.AxisY.Font, Font), b, 2, plot.Bottom - plot.Height * k \ 5 - 7)
                    g.DrawString((y2(0) + (y2(1) - y2(0)) * k / 5).ToString("0.#"), If(ChartArea.AxisY2.Font, Font), b, plot.Right + 3, plot.Bottom - plot.Height * k \ 5 - 7)
                Next
                g.DrawString(ax.Text, If(ax.Font, Font), b, plot.Left + plot.Width \ 2 - 20, plot.Bottom + 18)
                g.DrawString(ChartArea.AxisY.Text, If(ChartArea.AxisY.Font, Font), b, 2, 0)
                g.DrawString(ChartArea.AxisY2.Text, If(ChartArea.AxisY2.Font, Font), b, plot.Right - 10, 0)
            End Using
        End Sub

        Private Sub DrawSeries(g As Graphics, plot As Rectangle, ds As ChartDataSeries, xr As Double(), yr As Double())
            Dim n = Math.Min(ds.X.Values.Length, ds.Y.Values.Length)
            If n = 0 Then Return
            Dim pts(n - 1) As PointF
            For i = 0 To n - 1
                pts(i) = New PointF(CSng(plot.Left + (ds.X.Values(i) - xr(0)) / (xr(1) - xr(0)) * plot.Width),
                                    CSng(plot.Bottom - (ds.Y.Values(i) - yr(0)) / (yr(1) - yr(0)) * plot.Height))
            Next
            Dim oldClip = g.Clip
            g.SetClip(plot)
            Using p As New Pen(ds.LineStyle.Color, Math.Max(1, ds.LineStyle.Thickness))
                If ds.LineStyle.Pattern <> 0 Then p.DashStyle = Drawing2D.DashStyle.Dash
                If n > 1 Then g.DrawLines(p, pts)
            End Using
            If ds.SymbolStyle.Shape <> 0 Then
                Using b As New SolidBrush(ds.SymbolStyle.Color)
                    For Each pt In pts
                        g.FillEllipse(b, pt.X - 2, pt.Y - 2, 4, 4)
                    Next
                End Using
            End If
            g.Clip = oldClip
        End Sub
    End Class

    Public Class ChartGroup
        Public ReadOnly ChartData As New ChartData()
    End Class

    Public Class ChartData
        Public ReadOnly SeriesList As New ChartDataSeriesCollection()
    End Class

    Public Class ChartDataSeriesCollection
        Inherits List(Of ChartDataSeries)

        Public Event Changed()

        Public Function AddNewSeries() As ChartDataSeries
            Dim ds As New ChartDataSeries()
            Add(ds)
            Return ds
        End Function

        ' A series that AddNewSeries already holds is not added twice.
        Public Shadows Sub Add(ds As ChartDataSeries)
            If Not Contains(ds) Then MyBase.Add(ds)
            RaiseEvent Changed()
        End Sub

        Public Shadows Sub Clear()
            MyBase.Clear()
            RaiseEvent Changed()
        End Sub
    End Class

    Public Class ChartDataSeries
        Public ReadOnly X As New ChartDataArray()
        Public ReadOnly Y As New ChartDataArray()
        Public ReadOnly LineStyle As New ChartLineStyle()
        Public ReadOnly SymbolStyle As New ChartSymbolStyle()

        Public ReadOnly Property Length As Integer
            Get
                Return Math.Min(X.Values.Length, Y.Values.Length)
            End Get
        End Property
    End Class

    Public Class ChartDataArray
        Public Values As Double() = {}

        ' Takes a Date() (as OADate) or any numeric array.
        Public Sub CopyDataIn(data As Array)
            Dim v(data.Length - 1) As Double
            For i = 0 To data.Length - 1
                Dim o = data.GetValue(i)
                v(i) = If(TypeOf o Is Date, CDate(o).ToOADate(), CDbl(o))
            Next
            Values = v
        End Sub
    End Class

    Public Class ChartLineStyle
        Public Color As Color
        Public Thickness As Integer = 1
        Public Pattern As Integer
    End Class

    Public Class ChartSymbolStyle
        Public Color As Color
        Public Shape As Integer
    End Class

    Public Class ChartArea
        Public ReadOnly AxisX As New Axis()
        Public ReadOnly AxisY As New Axis()
        Public ReadOnly AxisY2 As New Axis()
        Public ReadOnly PlotArea As New PlotArea()
    End Class

    Public Class PlotArea
        Public BackColor As Color = Color.White
    End Class

    Public Class Axis
        Public Min As Double
        Public Max As Double
        Public Text As String = ""
        Public Font As Font
        Public ReadOnly GridMajor As New GridMajor()
        Public AnnoFormat As FormatEnum
        Public AnnoFormatString As String = ""
    End Class

    Public Class GridMajor
        Public Color As Color = Color.Gray
        Public Visible As Boolean
    End Class

End Namespace
