<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInputCSV
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInputCSV))
        Me.btnInputCSV = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtInputPas = New System.Windows.Forms.TextBox
        Me.btnDriveSel = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.GridIchiran = New System.Windows.Forms.DataGridView
        Me.Col1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Col3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col51 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnDisp = New System.Windows.Forms.Button
        Me.btnAllSelect = New System.Windows.Forms.Button
        Me.btnAllKaijyo = New System.Windows.Forms.Button
        Me.lblMsg = New System.Windows.Forms.Label
        CType(Me.GridIchiran, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnInputCSV
        '
        Me.btnInputCSV.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnInputCSV.Location = New System.Drawing.Point(15, 431)
        Me.btnInputCSV.Name = "btnInputCSV"
        Me.btnInputCSV.Size = New System.Drawing.Size(100, 25)
        Me.btnInputCSV.TabIndex = 5
        Me.btnInputCSV.Text = "測定データ取込"
        Me.btnInputCSV.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(340, 430)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 25)
        Me.btnClose.TabIndex = 6
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 12)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ＳＤカード所在"
        '
        'txtInputPas
        '
        Me.txtInputPas.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtInputPas.Location = New System.Drawing.Point(95, 12)
        Me.txtInputPas.Name = "txtInputPas"
        Me.txtInputPas.Size = New System.Drawing.Size(100, 19)
        Me.txtInputPas.TabIndex = 3
        '
        'btnDriveSel
        '
        Me.btnDriveSel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDriveSel.Location = New System.Drawing.Point(340, 8)
        Me.btnDriveSel.Name = "btnDriveSel"
        Me.btnDriveSel.Size = New System.Drawing.Size(100, 25)
        Me.btnDriveSel.TabIndex = 0
        Me.btnDriveSel.Text = "ドライブ選択"
        Me.btnDriveSel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(13, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "測定データ一覧"
        '
        'GridIchiran
        '
        Me.GridIchiran.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridIchiran.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col1, Me.Col2, Me.Col3, Me.Col4, Me.Column1, Me.Column2, Me.Col51, Me.Column3})
        Me.GridIchiran.Location = New System.Drawing.Point(15, 77)
        Me.GridIchiran.Name = "GridIchiran"
        Me.GridIchiran.RowTemplate.Height = 21
        Me.GridIchiran.Size = New System.Drawing.Size(425, 312)
        Me.GridIchiran.TabIndex = 2
        '
        'Col1
        '
        Me.Col1.HeaderText = "No"
        Me.Col1.Name = "Col1"
        Me.Col1.Width = 30
        '
        'Col2
        '
        Me.Col2.HeaderText = "選択"
        Me.Col2.Name = "Col2"
        Me.Col2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Col2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Col2.Width = 50
        '
        'Col3
        '
        Me.Col3.HeaderText = "フォルダ名"
        Me.Col3.Name = "Col3"
        Me.Col3.Width = 70
        '
        'Col4
        '
        Me.Col4.HeaderText = "ファイル名"
        Me.Col4.Name = "Col4"
        Me.Col4.Width = 70
        '
        'Column1
        '
        Me.Column1.HeaderText = "測定日"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 70
        '
        'Column2
        '
        Me.Column2.HeaderText = "時刻"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 50
        '
        'Col51
        '
        Me.Col51.HeaderText = "種別"
        Me.Col51.Name = "Col51"
        Me.Col51.Width = 155
        '
        'Column3
        '
        Me.Column3.HeaderText = "通番"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 50
        '
        'btnDisp
        '
        Me.btnDisp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDisp.Location = New System.Drawing.Point(340, 47)
        Me.btnDisp.Name = "btnDisp"
        Me.btnDisp.Size = New System.Drawing.Size(100, 25)
        Me.btnDisp.TabIndex = 1
        Me.btnDisp.Text = "一覧表示"
        Me.btnDisp.UseVisualStyleBackColor = True
        '
        'btnAllSelect
        '
        Me.btnAllSelect.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllSelect.Location = New System.Drawing.Point(227, 395)
        Me.btnAllSelect.Name = "btnAllSelect"
        Me.btnAllSelect.Size = New System.Drawing.Size(100, 25)
        Me.btnAllSelect.TabIndex = 3
        Me.btnAllSelect.Text = "全て選択"
        Me.btnAllSelect.UseVisualStyleBackColor = True
        '
        'btnAllKaijyo
        '
        Me.btnAllKaijyo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllKaijyo.Location = New System.Drawing.Point(340, 395)
        Me.btnAllKaijyo.Name = "btnAllKaijyo"
        Me.btnAllKaijyo.Size = New System.Drawing.Size(100, 25)
        Me.btnAllKaijyo.TabIndex = 4
        Me.btnAllKaijyo.Text = "選択解除"
        Me.btnAllKaijyo.UseVisualStyleBackColor = True
        '
        'lblMsg
        '
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsg.Location = New System.Drawing.Point(0, 475)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(457, 17)
        Me.lblMsg.TabIndex = 30
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmInputCSV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(457, 493)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.btnAllKaijyo)
        Me.Controls.Add(Me.btnAllSelect)
        Me.Controls.Add(Me.btnDisp)
        Me.Controls.Add(Me.GridIchiran)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnDriveSel)
        Me.Controls.Add(Me.txtInputPas)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnInputCSV)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmInputCVS"
        Me.Text = "SDカードデータ取り込み"
        CType(Me.GridIchiran, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnInputCSV As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtInputPas As System.Windows.Forms.TextBox
    Friend WithEvents btnDriveSel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GridIchiran As System.Windows.Forms.DataGridView
    Friend WithEvents btnDisp As System.Windows.Forms.Button
    Friend WithEvents btnAllSelect As System.Windows.Forms.Button
    Friend WithEvents btnAllKaijyo As System.Windows.Forms.Button
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents Col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Col3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col51 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
