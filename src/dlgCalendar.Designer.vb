<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgCalendar
    Inherits System.Windows.Forms.Form

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnBefore = New System.Windows.Forms.Button
        Me.lblMonth = New System.Windows.Forms.Label
        Me.btnNext = New System.Windows.Forms.Button
        Me.GridCalendar = New System.Windows.Forms.DataGridView
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        CType(Me.GridCalendar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnBefore
        '
        Me.btnBefore.Location = New System.Drawing.Point(12, 9)
        Me.btnBefore.Name = "btnBefore"
        Me.btnBefore.Size = New System.Drawing.Size(40, 23)
        Me.btnBefore.TabIndex = 0
        Me.btnBefore.Text = "◀"
        '
        'lblMonth
        '
        Me.lblMonth.Location = New System.Drawing.Point(58, 9)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(168, 23)
        Me.lblMonth.TabIndex = 1
        Me.lblMonth.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(232, 9)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(40, 23)
        Me.btnNext.TabIndex = 2
        Me.btnNext.Text = "▶"
        '
        'GridCalendar
        '
        Me.GridCalendar.AllowUserToAddRows = False
        Me.GridCalendar.AllowUserToDeleteRows = False
        Me.GridCalendar.AllowUserToResizeColumns = False
        Me.GridCalendar.AllowUserToResizeRows = False
        Me.GridCalendar.Location = New System.Drawing.Point(12, 38)
        Me.GridCalendar.MultiSelect = False
        Me.GridCalendar.Name = "GridCalendar"
        Me.GridCalendar.ReadOnly = True
        Me.GridCalendar.RowHeadersVisible = False
        Me.GridCalendar.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.GridCalendar.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.GridCalendar.Size = New System.Drawing.Size(260, 190)
        Me.GridCalendar.TabIndex = 3
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(126, 236)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(70, 23)
        Me.OK_Button.TabIndex = 4
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(202, 236)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(70, 23)
        Me.Cancel_Button.TabIndex = 5
        Me.Cancel_Button.Text = "キャンセル"
        '
        'dlgCalendar
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(284, 268)
        Me.Controls.Add(Me.btnBefore)
        Me.Controls.Add(Me.lblMonth)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.GridCalendar)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgCalendar"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "測定実施日カレンダー"
        CType(Me.GridCalendar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnBefore As System.Windows.Forms.Button
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents GridCalendar As System.Windows.Forms.DataGridView
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

End Class
