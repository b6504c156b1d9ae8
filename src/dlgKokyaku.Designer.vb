<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgKokyaku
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

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.TabList = New System.Windows.Forms.TabControl
        Me.PageA = New System.Windows.Forms.TabPage
        Me.lstKanaA = New System.Windows.Forms.ListBox
        Me.PageKA = New System.Windows.Forms.TabPage
        Me.lstKanaKA = New System.Windows.Forms.ListBox
        Me.PageSA = New System.Windows.Forms.TabPage
        Me.lstKanaSA = New System.Windows.Forms.ListBox
        Me.PageTA = New System.Windows.Forms.TabPage
        Me.lstKanaTA = New System.Windows.Forms.ListBox
        Me.PageNA = New System.Windows.Forms.TabPage
        Me.lstKanaNA = New System.Windows.Forms.ListBox
        Me.PageHA = New System.Windows.Forms.TabPage
        Me.lstKanaHA = New System.Windows.Forms.ListBox
        Me.PageMA = New System.Windows.Forms.TabPage
        Me.lstKanaMA = New System.Windows.Forms.ListBox
        Me.PageYA = New System.Windows.Forms.TabPage
        Me.lstKanaYA = New System.Windows.Forms.ListBox
        Me.PageRA = New System.Windows.Forms.TabPage
        Me.lstKanaRA = New System.Windows.Forms.ListBox
        Me.PageWA = New System.Windows.Forms.TabPage
        Me.lstKanaWA = New System.Windows.Forms.ListBox
        Me.PageEng = New System.Windows.Forms.TabPage
        Me.lstEng = New System.Windows.Forms.ListBox
        Me.PageNum = New System.Windows.Forms.TabPage
        Me.lstNum = New System.Windows.Forms.ListBox
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabList.SuspendLayout()
        Me.PageA.SuspendLayout()
        Me.PageKA.SuspendLayout()
        Me.PageSA.SuspendLayout()
        Me.PageTA.SuspendLayout()
        Me.PageNA.SuspendLayout()
        Me.PageHA.SuspendLayout()
        Me.PageMA.SuspendLayout()
        Me.PageYA.SuspendLayout()
        Me.PageRA.SuspendLayout()
        Me.PageWA.SuspendLayout()
        Me.PageEng.SuspendLayout()
        Me.PageNum.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(109, 236)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 27)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "キャンセル"
        '
        'TabList
        '
        Me.TabList.Controls.Add(Me.PageA)
        Me.TabList.Controls.Add(Me.PageKA)
        Me.TabList.Controls.Add(Me.PageSA)
        Me.TabList.Controls.Add(Me.PageTA)
        Me.TabList.Controls.Add(Me.PageNA)
        Me.TabList.Controls.Add(Me.PageHA)
        Me.TabList.Controls.Add(Me.PageMA)
        Me.TabList.Controls.Add(Me.PageYA)
        Me.TabList.Controls.Add(Me.PageRA)
        Me.TabList.Controls.Add(Me.PageWA)
        Me.TabList.Controls.Add(Me.PageEng)
        Me.TabList.Controls.Add(Me.PageNum)
        Me.TabList.Location = New System.Drawing.Point(8, 12)
        Me.TabList.Name = "TabList"
        Me.TabList.SelectedIndex = 0
        Me.TabList.Size = New System.Drawing.Size(250, 210)
        Me.TabList.TabIndex = 11
        '
        'PageA
        '
        Me.PageA.Controls.Add(Me.lstKanaA)
        Me.PageA.Location = New System.Drawing.Point(4, 22)
        Me.PageA.Name = "PageA"
        Me.PageA.Padding = New System.Windows.Forms.Padding(3)
        Me.PageA.Size = New System.Drawing.Size(242, 184)
        Me.PageA.TabIndex = 1
        Me.PageA.Text = "ア"
        Me.PageA.UseVisualStyleBackColor = True
        '
        'lstKanaA
        '
        Me.lstKanaA.FormattingEnabled = True
        Me.lstKanaA.ItemHeight = 12
        Me.lstKanaA.Location = New System.Drawing.Point(0, 0)
        Me.lstKanaA.Name = "lstKanaA"
        Me.lstKanaA.Size = New System.Drawing.Size(242, 184)
        Me.lstKanaA.TabIndex = 0
        '
        'PageKA
        '
        Me.PageKA.Controls.Add(Me.lstKanaKA)
        Me.PageKA.Location = New System.Drawing.Point(4, 22)
        Me.PageKA.Name = "PageKA"
        Me.PageKA.Size = New System.Drawing.Size(242, 184)
        Me.PageKA.TabIndex = 2
        Me.PageKA.Text = "カ"
        Me.PageKA.UseVisualStyleBackColor = True
        '
        'lstKanaKA
        '
        Me.lstKanaKA.FormattingEnabled = True
        Me.lstKanaKA.ItemHeight = 12
        Me.lstKanaKA.Location = New System.Drawing.Point(0, 0)
        Me.lstKanaKA.Name = "lstKanaKA"
        Me.lstKanaKA.Size = New System.Drawing.Size(242, 184)
        Me.lstKanaKA.TabIndex = 1
        '
        'PageSA
        '
        Me.PageSA.Controls.Add(Me.lstKanaSA)
        Me.PageSA.Location = New System.Drawing.Point(4, 22)
        Me.PageSA.Name = "PageSA"
        Me.PageSA.Size = New System.Drawing.Size(242, 184)
        Me.PageSA.TabIndex = 3
        Me.PageSA.Text = "サ"
        Me.PageSA.UseVisualStyleBackColor = True
        '
        'lstKanaSA
        '
        Me.lstKanaSA.FormattingEnabled = True
        Me.lstKanaSA.ItemHeight = 12
        Me.lstKanaSA.Location = New System.Drawing.Point(0, 0)
        Me.lstKanaSA.Name = "lstKanaSA"
        Me.lstKanaSA.Size = New System.Drawing.Size(242, 184)
        Me.lstKanaSA.TabIndex = 1
        '
        'PageTA
        '
        Me.PageTA.Controls.Add(Me.lstKanaTA)
        Me.PageTA.Location = New System.Drawing.Point(4, 22)
        Me.PageTA.Name = "PageTA"
        Me.PageTA.Size = New System.Drawing.Size(242, 184)
        Me.PageTA.TabIndex = 4
        Me.PageTA.Text = "タ"
        Me.PageTA.UseVisualStyleBackColor = True
        '
        'lstKanaTA
        '
        Me.lstKanaTA.FormattingEnabled = True
        Me.lstKanaTA.ItemHeight = 12
        Me.lstKanaTA.Location = New System.Drawing.Point(0, 0)
        Me.lstKanaTA.Name = "lstKanaTA"
        Me.lstKanaTA.Size = New System.Drawing.Size(242, 184)
        Me.lstKanaTA.TabIndex = 1
        '
        'PageNA
        '
        Me.PageNA.Controls.Add(Me.lstKanaNA)
        Me.PageNA.Location = New System.Drawing.Point(4, 22)
        Me.PageNA.Name = "PageNA"
        Me.PageNA.Size = New System.Drawing.Size(242, 184)
        Me.PageNA.TabIndex = 5
        Me.PageNA.Text = "ナ"
        Me.PageNA.UseVisualStyleBackColor = True
        '
        'lstKanaNA
        '
        Me.lstKanaNA.FormattingEnabled = True
        Me.lstKanaNA.ItemHeight = 12
        Me.lstKanaNA.Location = New System.Drawing.Point(0, 0)
        Me.lstKanaNA.Name = "lstKanaNA"
        Me.lstKanaNA.Size = New System.Drawing.Size(242, 184)
        Me.lstKanaNA.TabIndex = 1
        '
        'PageHA
        '
        Me.PageHA.Controls.Add(Me.lstKanaHA)
        Me.PageHA.Location = New System.Drawing.Point(4, 22)
        Me.PageHA.Name = "PageHA"
        Me.PageHA.Size = New System.Drawing.Size(242, 184)
        Me.PageHA.TabIndex = 6
        Me.PageHA.Text = "ハ"
        Me.PageHA.UseVisualStyleBackColor = True
        '
        'lstKanaHA
        '
        Me.lstKanaHA.FormattingEnabled = True
        Me.lstKanaHA.ItemHeight = 12
        Me.lstKanaHA.Location = New System.Drawing.Point(0, 0)
        Me.lstKanaHA.Name = "lstKanaHA"
        Me.lstKanaHA.Size = New System.Drawing.Size(242, 184)
        Me.lstKanaHA.TabIndex = 1
        '
        'PageMA
        '
        Me.PageMA.Controls.Add(Me.lstKanaMA)
        Me.PageMA.Location = New System.Drawing.Point(4, 22)
        Me.PageMA.Name = "PageMA"
        Me.PageMA.Size = New System.Drawing.Size(242, 184)
        Me.PageMA.TabIndex = 7
        Me.PageMA.Text = "マ"
        Me.PageMA.UseVisualStyleBackColor = True
        '
        'lstKanaMA
        '
        Me.lstKanaMA.FormattingEnabled = True
        Me.lstKanaMA.ItemHeight = 12
        Me.lstKanaMA.Location = New System.Drawing.Point(0, 0)
        Me.lstKanaMA.Name = "lstKanaMA"
        Me.lstKanaMA.Size = New System.Drawing.Size(242, 184)
        Me.lstKanaMA.TabIndex = 1
        '
        'PageYA
        '
        Me.PageYA.Controls.Add(Me.lstKanaYA)
        Me.PageYA.Location = New System.Drawing.Point(4, 22)
        Me.PageYA.Name = "PageYA"
        Me.PageYA.Size = New System.Drawing.Size(242, 184)
        Me.PageYA.TabIndex = 8
        Me.PageYA.Text = "ヤ"
        Me.PageYA.UseVisualStyleBackColor = True
        '
        'lstKanaYA
        '
        Me.lstKanaYA.FormattingEnabled = True
        Me.lstKanaYA.ItemHeight = 12
        Me.lstKanaYA.Location = New System.Drawing.Point(0, 0)
        Me.lstKanaYA.Name = "lstKanaYA"
        Me.lstKanaYA.Size = New System.Drawing.Size(242, 184)
        Me.lstKanaYA.TabIndex = 1
        '
        'PageRA
        '
        Me.PageRA.Controls.Add(Me.lstKanaRA)
        Me.PageRA.Location = New System.Drawing.Point(4, 22)
        Me.PageRA.Name = "PageRA"
        Me.PageRA.Size = New System.Drawing.Size(242, 184)
        Me.PageRA.TabIndex = 9
        Me.PageRA.Text = "ラ"
        Me.PageRA.UseVisualStyleBackColor = True
        '
        'lstKanaRA
        '
        Me.lstKanaRA.FormattingEnabled = True
        Me.lstKanaRA.ItemHeight = 12
        Me.lstKanaRA.Location = New System.Drawing.Point(0, 0)
        Me.lstKanaRA.Name = "lstKanaRA"
        Me.lstKanaRA.Size = New System.Drawing.Size(242, 184)
        Me.lstKanaRA.TabIndex = 1
        '
        'PageWA
        '
        Me.PageWA.Controls.Add(Me.lstKanaWA)
        Me.PageWA.Location = New System.Drawing.Point(4, 22)
        Me.PageWA.Name = "PageWA"
        Me.PageWA.Size = New System.Drawing.Size(242, 184)
        Me.PageWA.TabIndex = 10
        Me.PageWA.Text = "ワ"
        Me.PageWA.UseVisualStyleBackColor = True
        '
        'lstKanaWA
        '
        Me.lstKanaWA.FormattingEnabled = True
        Me.lstKanaWA.ItemHeight = 12
        Me.lstKanaWA.Location = New System.Drawing.Point(0, 0)
        Me.lstKanaWA.Name = "lstKanaWA"
        Me.lstKanaWA.Size = New System.Drawing.Size(242, 184)
        Me.lstKanaWA.TabIndex = 1
        '
        'PageEng
        '
        Me.PageEng.Controls.Add(Me.lstEng)
        Me.PageEng.Location = New System.Drawing.Point(4, 22)
        Me.PageEng.Name = "PageEng"
        Me.PageEng.Size = New System.Drawing.Size(242, 184)
        Me.PageEng.TabIndex = 11
        Me.PageEng.Text = "英"
        Me.PageEng.UseVisualStyleBackColor = True
        '
        'lstEng
        '
        Me.lstEng.FormattingEnabled = True
        Me.lstEng.ItemHeight = 12
        Me.lstEng.Location = New System.Drawing.Point(0, 0)
        Me.lstEng.Name = "lstEng"
        Me.lstEng.Size = New System.Drawing.Size(242, 184)
        Me.lstEng.TabIndex = 1
        '
        'PageNum
        '
        Me.PageNum.Controls.Add(Me.lstNum)
        Me.PageNum.Location = New System.Drawing.Point(4, 22)
        Me.PageNum.Name = "PageNum"
        Me.PageNum.Size = New System.Drawing.Size(242, 184)
        Me.PageNum.TabIndex = 12
        Me.PageNum.Text = "数"
        Me.PageNum.UseVisualStyleBackColor = True
        '
        'lstNum
        '
        Me.lstNum.FormattingEnabled = True
        Me.lstNum.ItemHeight = 12
        Me.lstNum.Location = New System.Drawing.Point(0, 0)
        Me.lstNum.Name = "lstNum"
        Me.lstNum.Size = New System.Drawing.Size(242, 184)
        Me.lstNum.TabIndex = 2
        '
        'dlgKokyaku
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(268, 274)
        Me.Controls.Add(Me.TabList)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgKokyaku"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客選択ダイアログ"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabList.ResumeLayout(False)
        Me.PageA.ResumeLayout(False)
        Me.PageKA.ResumeLayout(False)
        Me.PageSA.ResumeLayout(False)
        Me.PageTA.ResumeLayout(False)
        Me.PageNA.ResumeLayout(False)
        Me.PageHA.ResumeLayout(False)
        Me.PageMA.ResumeLayout(False)
        Me.PageYA.ResumeLayout(False)
        Me.PageRA.ResumeLayout(False)
        Me.PageWA.ResumeLayout(False)
        Me.PageEng.ResumeLayout(False)
        Me.PageNum.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabList As System.Windows.Forms.TabControl
    Friend WithEvents PageA As System.Windows.Forms.TabPage
    Friend WithEvents lstKanaA As System.Windows.Forms.ListBox
    Friend WithEvents PageKA As System.Windows.Forms.TabPage
    Friend WithEvents lstKanaKA As System.Windows.Forms.ListBox
    Friend WithEvents PageSA As System.Windows.Forms.TabPage
    Friend WithEvents lstKanaSA As System.Windows.Forms.ListBox
    Friend WithEvents PageTA As System.Windows.Forms.TabPage
    Friend WithEvents lstKanaTA As System.Windows.Forms.ListBox
    Friend WithEvents PageNA As System.Windows.Forms.TabPage
    Friend WithEvents lstKanaNA As System.Windows.Forms.ListBox
    Friend WithEvents PageHA As System.Windows.Forms.TabPage
    Friend WithEvents lstKanaHA As System.Windows.Forms.ListBox
    Friend WithEvents PageMA As System.Windows.Forms.TabPage
    Friend WithEvents lstKanaMA As System.Windows.Forms.ListBox
    Friend WithEvents PageYA As System.Windows.Forms.TabPage
    Friend WithEvents lstKanaYA As System.Windows.Forms.ListBox
    Friend WithEvents PageRA As System.Windows.Forms.TabPage
    Friend WithEvents lstKanaRA As System.Windows.Forms.ListBox
    Friend WithEvents PageWA As System.Windows.Forms.TabPage
    Friend WithEvents lstKanaWA As System.Windows.Forms.ListBox
    Friend WithEvents PageEng As System.Windows.Forms.TabPage
    Friend WithEvents lstEng As System.Windows.Forms.ListBox
    Friend WithEvents PageNum As System.Windows.Forms.TabPage
    Friend WithEvents lstNum As System.Windows.Forms.ListBox

End Class
