''' <summary>
''' 測定実施日カレンダー: shows one month at a time with the days that have measurements (any
''' customer) marked ●, and returns the chosen day as yyyyMMdd in sSelectDate.
''' </summary>
Public Class dlgCalendar

    'グローバル変数
    Public pbTop As Integer     '画面位置(Top)
    Public pbLeft As Integer    '画面位置(Left)
    ''' <summary>
    ''' Set to empty in New and filled only by OK_Button_Click, so a cancelled dialog leaves it
    ''' empty.
    ''' </summary>
    Public sSelectDate As String

    'ローカル変数
    Private clsDef As New clsDefine
    ''' <summary>
    ''' Holds the first day of the shown month; the month buttons and OK_Button_Click all work from
    ''' dtToDay.
    ''' </summary>
    Private tPara As clsDefine.DTPara   '表示中の月

    Public Sub New()

        'Windows フォーム デザイナで必要です。
        InitializeComponent()

        sSelectDate = ""
        For Each sWeek As String In clsDef.P_WeekJPN
            GridCalendar.Columns.Add(sWeek, sWeek)
        Next
        For Each col As DataGridViewColumn In GridCalendar.Columns
            col.Width = 36
            col.SortMode = DataGridViewColumnSortMode.NotSortable
        Next
        ' Six rows of seven cells cover any month: one starting on DayOfWeek 6 with 31 days ends
        ' at cell 36, which is row 5, column 1.
        GridCalendar.Rows.Add(6)

    End Sub

    Private Sub dlgCalendar_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' pbTop and pbLeft must be set before the form is shown, because Load reads them.
        Me.Top = pbTop
        Me.Left = pbLeft

        Call SetMonth(Today)

    End Sub

    ''' <summary>
    ''' 指定日の月を表示し、測定のある日に●を付ける
    ''' </summary>
    Public Sub SetMonth(ByVal dtDay As DateTime)

        Dim objSqlmdl As New clsSqlmdl
        ' Indexes 0 to 30 give one entry per possible day; entry iDay - 1 holds that day's mark.
        Dim sDays(30) As String
        Dim iDay As Integer
        Dim iCell As Integer

        tPara.dtToDay = New DateTime(dtDay.Year, dtDay.Month, 1)
        tPara.iYear = dtDay.Year
        tPara.iMonth = dtDay.Month
        tPara.iDaysInMonth = DateTime.DaysInMonth(dtDay.Year, dtDay.Month)
        tPara.dWeekday = tPara.dtToDay.DayOfWeek

        lblMonth.Text = tPara.iYear & "年" & tPara.iMonth & "月"

        ' On failure the message is shown but the grid is still drawn, using whatever sDays holds.
        If Not objSqlmdl.GetKeisokuMonth("", tPara.dtToDay.ToString("yyyyMM") & "%", sDays) Then
            MessageBox.Show(objSqlmdl.ErrMsg)
        End If

        ' The tags are cleared because OK_Button_Click treats a cell with no tag as empty;
        ' otherwise day cells left from a longer month would stay selectable.
        For Each row As DataGridViewRow In GridCalendar.Rows
            For Each cell As DataGridViewCell In row.Cells
                cell.Value = ""
                cell.Tag = Nothing
            Next
        Next

        For iDay = 1 To tPara.iDaysInMonth
            ' The DayOfWeek value is used as the column. Example: a month starting on 3 puts day 1
            ' in cell 3 (row 0, column 3) and day 5 in cell 7 (row 1, column 0).
            iCell = CInt(tPara.dWeekday) + iDay - 1
            With GridCalendar.Rows(iCell \ 7).Cells(iCell Mod 7)
                .Value = iDay & sDays(iDay - 1)
                .Tag = iDay
            End With
        Next

        GridCalendar.ClearSelection()

    End Sub

    Private Sub btnBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBefore.Click
        Call SetMonth(tPara.dtToDay.AddMonths(-1))
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        Call SetMonth(tPara.dtToDay.AddMonths(1))
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click, GridCalendar.CellDoubleClick

        If GridCalendar.CurrentCell Is Nothing OrElse GridCalendar.CurrentCell.Tag Is Nothing Then
            MessageBox.Show("何も選択されていません")
            Exit Sub
        End If

        ' The tag is the day number, so a tag of 15 adds 14 days to the first of the month.
        sSelectDate = tPara.dtToDay.AddDays(CInt(GridCalendar.CurrentCell.Tag) - 1).ToString("yyyyMMdd")
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
