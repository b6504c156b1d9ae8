<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOutPutCsv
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmOutPutCsv))
        Me.btnOutputCSV = New System.Windows.Forms.Button
        Me.btnAllSelect = New System.Windows.Forms.Button
        Me.btnDisp = New System.Windows.Forms.Button
        Me.btnAllKaijyo = New System.Windows.Forms.Button
        Me.GridIchiran = New System.Windows.Forms.DataGridView
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnDriveSel = New System.Windows.Forms.Button
        Me.txtCardPas = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnKokyaku = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtKNo = New System.Windows.Forms.TextBox
        Me.lblMsg = New System.Windows.Forms.Label
        Me.Col1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col2 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.Col3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Col51 = New System.Windows.Forms.DataGridViewTextBoxColumn
        CType(Me.GridIchiran, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOutputCSV
        '
        Me.btnOutputCSV.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOutputCSV.Location = New System.Drawing.Point(15, 535)
        Me.btnOutputCSV.Name = "btnOutputCSV"
        Me.btnOutputCSV.Size = New System.Drawing.Size(100, 25)
        Me.btnOutputCSV.TabIndex = 6
        Me.btnOutputCSV.Text = "測定データ書込"
        Me.btnOutputCSV.UseVisualStyleBackColor = True
        '
        'btnAllSelect
        '
        Me.btnAllSelect.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllSelect.Location = New System.Drawing.Point(177, 442)
        Me.btnAllSelect.Name = "btnAllSelect"
        Me.btnAllSelect.Size = New System.Drawing.Size(100, 25)
        Me.btnAllSelect.TabIndex = 3
        Me.btnAllSelect.Text = "全て選択"
        Me.btnAllSelect.UseVisualStyleBackColor = True
        '
        'btnDisp
        '
        Me.btnDisp.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDisp.Location = New System.Drawing.Point(290, 94)
        Me.btnDisp.Name = "btnDisp"
        Me.btnDisp.Size = New System.Drawing.Size(100, 25)
        Me.btnDisp.TabIndex = 1
        Me.btnDisp.Text = "一覧表示"
        Me.btnDisp.UseVisualStyleBackColor = True
        '
        'btnAllKaijyo
        '
        Me.btnAllKaijyo.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnAllKaijyo.Location = New System.Drawing.Point(290, 442)
        Me.btnAllKaijyo.Name = "btnAllKaijyo"
        Me.btnAllKaijyo.Size = New System.Drawing.Size(100, 25)
        Me.btnAllKaijyo.TabIndex = 4
        Me.btnAllKaijyo.Text = "選択解除"
        Me.btnAllKaijyo.UseVisualStyleBackColor = True
        '
        'GridIchiran
        '
        Me.GridIchiran.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridIchiran.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col1, Me.Col2, Me.Col3, Me.Col4, Me.Column1, Me.Column2, Me.Col51})
        Me.GridIchiran.Location = New System.Drawing.Point(15, 123)
        Me.GridIchiran.Name = "GridIchiran"
        Me.GridIchiran.RowTemplate.Height = 21
        Me.GridIchiran.Size = New System.Drawing.Size(375, 312)
        Me.GridIchiran.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 100)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 12)
        Me.Label2.TabIndex = 15
        Me.Label2.Text = "測定データ一覧"
        '
        'btnDriveSel
        '
        Me.btnDriveSel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDriveSel.Location = New System.Drawing.Point(290, 492)
        Me.btnDriveSel.Name = "btnDriveSel"
        Me.btnDriveSel.Size = New System.Drawing.Size(100, 25)
        Me.btnDriveSel.TabIndex = 5
        Me.btnDriveSel.Text = "ドライブ選択"
        Me.btnDriveSel.UseVisualStyleBackColor = True
        '
        'txtCardPas
        '
        Me.txtCardPas.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtCardPas.Location = New System.Drawing.Point(95, 495)
        Me.txtCardPas.Name = "txtCardPas"
        Me.txtCardPas.Size = New System.Drawing.Size(100, 19)
        Me.txtCardPas.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 498)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(75, 12)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "ＳＤカード所在"
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClose.Location = New System.Drawing.Point(290, 535)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(100, 25)
        Me.btnClose.TabIndex = 7
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnKokyaku
        '
        Me.btnKokyaku.Location = New System.Drawing.Point(290, 4)
        Me.btnKokyaku.Name = "btnKokyaku"
        Me.btnKokyaku.Size = New System.Drawing.Size(100, 23)
        Me.btnKokyaku.TabIndex = 0
        Me.btnKokyaku.Text = "参照"
        Me.btnKokyaku.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(89, 12)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "登録済顧客リスト"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(15, 53)
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(375, 19)
        Me.txtName.TabIndex = 28
        '
        'txtKNo
        '
        Me.txtKNo.Location = New System.Drawing.Point(15, 27)
        Me.txtKNo.Name = "txtKNo"
        Me.txtKNo.Size = New System.Drawing.Size(50, 19)
        Me.txtKNo.TabIndex = 27
        '
        'lblMsg
        '
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblMsg.Location = New System.Drawing.Point(0, 576)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(407, 17)
        Me.lblMsg.TabIndex = 29
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'frmOutPutCsv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(407, 593)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.btnKokyaku)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.txtKNo)
        Me.Controls.Add(Me.btnOutputCSV)
        Me.Controls.Add(Me.btnAllSelect)
        Me.Controls.Add(Me.btnDisp)
        Me.Controls.Add(Me.btnAllKaijyo)
        Me.Controls.Add(Me.GridIchiran)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnDriveSel)
        Me.Controls.Add(Me.txtCardPas)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmOutPutCsv"
        Me.Text = "SDカードへの書き込み"
        CType(Me.GridIchiran, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOutputCSV As System.Windows.Forms.Button
    Friend WithEvents btnAllSelect As System.Windows.Forms.Button
    Friend WithEvents btnDisp As System.Windows.Forms.Button
    Friend WithEvents btnAllKaijyo As System.Windows.Forms.Button
    Friend WithEvents GridIchiran As System.Windows.Forms.DataGridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnDriveSel As System.Windows.Forms.Button
    Friend WithEvents txtCardPas As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnKokyaku As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents txtKNo As System.Windows.Forms.TextBox
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents Col1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col2 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Col3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Col51 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
