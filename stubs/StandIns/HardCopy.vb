' Stand-in for the NonHCopyNet screen-print library, which can't be had here. HardCopy takes
' the active form (or, when told not to, the whole screen) as it stands on screen and prints it
' through the PrintDocument it is given, fitted to the page, on the printer chosen there.
Imports System.Drawing.Printing
Imports System.Linq

Namespace NonHCopyNet

    Public Class HardCopyClass

        Public Sub HardCopy(bActiveWindow As Boolean, pd As PrintDocument)
            Dim area As Rectangle = Screen.PrimaryScreen.Bounds
            ' Without a window manager no form is active: the form opened last is the one on top.
            Dim target = If(Form.ActiveForm, Application.OpenForms.Cast(Of Form)().LastOrDefault())
            If bActiveWindow AndAlso target IsNot Nothing Then area = Rectangle.Intersect(target.Bounds, area)
            Using bmp As New Bitmap(area.Width, area.Height)
                Using g = Graphics.FromImage(bmp)
                    g.CopyFromScreen(area.Location, Point.Empty, area.Size)
                End Using
                Dim page As PrintPageEventHandler =
                    Sub(sender, e)
                        Dim m = e.MarginBounds
                        Dim scale = Math.Min(m.Width / bmp.Width, m.Height / bmp.Height)
                        e.Graphics.DrawImage(bmp, m.Left, m.Top, CSng(bmp.Width * scale), CSng(bmp.Height * scale))
                        e.HasMorePages = False
                    End Sub
                AddHandler pd.PrintPage, page
                Try
                    pd.Print()
                Finally
                    RemoveHandler pd.PrintPage, page
                End Try
            End Using
        End Sub

    End Class

End Namespace
