' dlgCalendar: the days of a month that have measurements are marked, and OK returns the picked
' day as yyyyMMdd.
Public Class CalendarTests

    <Fact>
    Public Sub MarksMeasuredDaysAndReturnsThePickedDay()
        UseEmptyDatabase()
        Dim sql As New clsSqlmdl
        ' There is one measurement on 2 December and one on 30 November. The December view
        ' therefore marks a single day, and the other mark shows only after stepping back a month.
        PutCsv("CSV", "20261202", "1100P101.CSV")
        sql.MakeKeisokuKanriData("0001", "20261202", "1100P101.CSV")
        PutCsv("CSV", "20261130", "1000VA01.CSV")
        sql.MakeKeisokuKanriData("0002", "20261130", "1000VA01.CSV")
        Using dlg As New dlgCalendar()
            dlg.Show()
            dlg.SetMonth(New Date(2026, 12, 20))
            ' Cells with a Tag are taken as the day cells. Expecting exactly 31 of them means the
            ' padding cells around December carry no Tag.
            Dim cells = dlg.GridCalendar.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).Where(Function(c) c.Tag IsNot Nothing).ToList()
            Assert.Equal(31, cells.Count)
            ' 1 December 2026 is a Tuesday: the third column.
            Assert.Equal(2, cells(0).ColumnIndex)
            Assert.Equal("火", dlg.GridCalendar.Columns(2).HeaderText)
            ' A day cell shows its day number, with a trailing ● only where that day has a
            ' measurement.
            Assert.Equal({"2●"}, cells.Select(Function(c) CStr(c.Value)).Where(Function(v) v.EndsWith("●")))
            Click(dlg, "btnBefore_Click")
            Assert.Equal("2026年11月", dlg.lblMonth.Text)
            ' The Tag holds the day number, so Equals with a boxed 30 finds the 30th.
            Dim day30 = dlg.GridCalendar.Rows.Cast(Of DataGridViewRow)().SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)()).First(Function(c) Equals(c.Tag, 30))
            Assert.Equal("30●", day30.Value)
            ' The current cell is the day that OK turns into sSelectDate.
            dlg.GridCalendar.CurrentCell = day30
            Click(dlg, "OK_Button_Click")
            Assert.Equal(DialogResult.OK, dlg.DialogResult)
            Assert.Equal("20261130", dlg.sSelectDate)
        End Using
    End Sub

End Class
