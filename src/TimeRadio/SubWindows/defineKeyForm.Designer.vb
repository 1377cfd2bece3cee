Namespace TimeRadio.SubWindows
Partial Class defineKeyForm
	Inherits System.Windows.Forms.Form

	'Form 覆寫 Dispose 以清除元件清單。
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	'為 Windows Form 設計工具的必要項
	Private components As System.ComponentModel.IContainer

	Private Sub InitializeComponent()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(defineKeyForm))
		Me.label1 = New System.Windows.Forms.Label
		Me.playtextBox = New System.Windows.Forms.TextBox
		Me.label2 = New System.Windows.Forms.Label
		Me.pausetextBox = New System.Windows.Forms.TextBox
		Me.label3 = New System.Windows.Forms.Label
		Me.showTiptextBox = New System.Windows.Forms.TextBox
		Me.label4 = New System.Windows.Forms.Label
		Me.minMaxtextBox = New System.Windows.Forms.TextBox
		Me.label5 = New System.Windows.Forms.Label
		Me.label6 = New System.Windows.Forms.Label
		Me.volDowntextBox = New System.Windows.Forms.TextBox
		Me.volUptextBox = New System.Windows.Forms.TextBox
		Me.submitButton = New System.Windows.Forms.Button
		Me.cancelButton = New System.Windows.Forms.Button
		Me.label7 = New System.Windows.Forms.Label
		Me.label8 = New System.Windows.Forms.Label
		Me.defaultButton = New System.Windows.Forms.Button
		Me.label9 = New System.Windows.Forms.Label
		Me.label10 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'label1
		'
		Me.label1.AutoSize = True
		Me.label1.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.label1.Location = New System.Drawing.Point(44, 163)
		Me.label1.Name = "label1"
		Me.label1.Size = New System.Drawing.Size(63, 13)
		Me.label1.TabIndex = 0
		Me.label1.Text = "靜音控制"
		'
		'playtextBox
		'
		Me.playtextBox.BackColor = System.Drawing.Color.White
		Me.playtextBox.Location = New System.Drawing.Point(146, 158)
		Me.playtextBox.Name = "playtextBox"
		Me.playtextBox.ReadOnly = True
		Me.playtextBox.Size = New System.Drawing.Size(113, 22)
		Me.playtextBox.TabIndex = 1
		AddHandler Me.playtextBox.KeyDown, AddressOf Me.playtextBox_KeyDown
		'
		'label2
		'
		Me.label2.AutoSize = True
		Me.label2.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.label2.Location = New System.Drawing.Point(42, 189)
		Me.label2.Name = "label2"
		Me.label2.Size = New System.Drawing.Size(67, 13)
		Me.label2.TabIndex = 0
		Me.label2.Text = "播放/暫停"
		'
		'pausetextBox
		'
		Me.pausetextBox.BackColor = System.Drawing.Color.White
		Me.pausetextBox.Location = New System.Drawing.Point(146, 184)
		Me.pausetextBox.Name = "pausetextBox"
		Me.pausetextBox.ReadOnly = True
		Me.pausetextBox.Size = New System.Drawing.Size(113, 22)
		Me.pausetextBox.TabIndex = 1
		AddHandler Me.pausetextBox.KeyDown, AddressOf Me.pausetextBox_KeyDown
		'
		'label3
		'
		Me.label3.AutoSize = True
		Me.label3.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.label3.Location = New System.Drawing.Point(26, 216)
		Me.label3.Name = "label3"
		Me.label3.Size = New System.Drawing.Size(91, 13)
		Me.label3.TabIndex = 0
		Me.label3.Text = "顯示歌曲名稱"
		'
		'showTiptextBox
		'
		Me.showTiptextBox.BackColor = System.Drawing.Color.White
		Me.showTiptextBox.Location = New System.Drawing.Point(146, 211)
		Me.showTiptextBox.Name = "showTiptextBox"
		Me.showTiptextBox.ReadOnly = True
		Me.showTiptextBox.Size = New System.Drawing.Size(113, 22)
		Me.showTiptextBox.TabIndex = 1
		AddHandler Me.showTiptextBox.KeyDown, AddressOf Me.showTiptextBox_KeyDown
		'
		'label4
		'
		Me.label4.AutoSize = True
		Me.label4.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.label4.Location = New System.Drawing.Point(26, 242)
		Me.label4.Name = "label4"
		Me.label4.Size = New System.Drawing.Size(95, 13)
		Me.label4.TabIndex = 0
		Me.label4.Text = "縮小/恢復視窗"
		'
		'minMaxtextBox
		'
		Me.minMaxtextBox.BackColor = System.Drawing.Color.White
		Me.minMaxtextBox.Location = New System.Drawing.Point(146, 237)
		Me.minMaxtextBox.Name = "minMaxtextBox"
		Me.minMaxtextBox.ReadOnly = True
		Me.minMaxtextBox.Size = New System.Drawing.Size(113, 22)
		Me.minMaxtextBox.TabIndex = 1
		AddHandler Me.minMaxtextBox.KeyDown, AddressOf Me.minMaxtextBox_KeyDown
		'
		'label5
		'
		Me.label5.AutoSize = True
		Me.label5.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.label5.Location = New System.Drawing.Point(44, 110)
		Me.label5.Name = "label5"
		Me.label5.Size = New System.Drawing.Size(63, 13)
		Me.label5.TabIndex = 0
		Me.label5.Text = "音量變小"
		'
		'label6
		'
		Me.label6.AutoSize = True
		Me.label6.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.label6.Location = New System.Drawing.Point(44, 137)
		Me.label6.Name = "label6"
		Me.label6.Size = New System.Drawing.Size(63, 13)
		Me.label6.TabIndex = 0
		Me.label6.Text = "音量變大"
		'
		'volDowntextBox
		'
		Me.volDowntextBox.BackColor = System.Drawing.Color.White
		Me.volDowntextBox.Location = New System.Drawing.Point(146, 105)
		Me.volDowntextBox.Name = "volDowntextBox"
		Me.volDowntextBox.ReadOnly = True
		Me.volDowntextBox.Size = New System.Drawing.Size(113, 22)
		Me.volDowntextBox.TabIndex = 1
		AddHandler Me.volDowntextBox.KeyDown, AddressOf Me.volDowntextBox_KeyDown
		'
		'volUptextBox
		'
		Me.volUptextBox.BackColor = System.Drawing.Color.White
		Me.volUptextBox.Location = New System.Drawing.Point(146, 132)
		Me.volUptextBox.Name = "volUptextBox"
		Me.volUptextBox.ReadOnly = True
		Me.volUptextBox.Size = New System.Drawing.Size(113, 22)
		Me.volUptextBox.TabIndex = 1
		AddHandler Me.volUptextBox.KeyDown, AddressOf Me.volUptextBox_KeyDown
		'
		'submitButton
		'
		Me.submitButton.Location = New System.Drawing.Point(139, 279)
		Me.submitButton.Name = "submitButton"
		Me.submitButton.Size = New System.Drawing.Size(55, 27)
		Me.submitButton.TabIndex = 2
		Me.submitButton.Text = "OK"
		Me.submitButton.UseVisualStyleBackColor = True
		AddHandler Me.submitButton.Click, AddressOf Me.submitButton_Click
		'
		'cancelButton
		'
		Me.cancelButton.Location = New System.Drawing.Point(202, 279)
		Me.cancelButton.Name = "cancelButton"
		Me.cancelButton.Size = New System.Drawing.Size(55, 27)
		Me.cancelButton.TabIndex = 2
		Me.cancelButton.Text = "Cancel"
		Me.cancelButton.UseVisualStyleBackColor = True
		AddHandler Me.cancelButton.Click, AddressOf Me.cancelButton_Click
		'
		'label7
		'
		Me.label7.AutoSize = True
		Me.label7.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.label7.Location = New System.Drawing.Point(45, 9)
		Me.label7.Name = "label7"
		Me.label7.Size = New System.Drawing.Size(184, 13)
		Me.label7.TabIndex = 0
		Me.label7.Text = "請注意! 全域快捷鍵的設定值"
		'
		'label8
		'
		Me.label8.AutoSize = True
		Me.label8.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.label8.Location = New System.Drawing.Point(22, 32)
		Me.label8.Name = "label8"
		Me.label8.Size = New System.Drawing.Size(231, 13)
		Me.label8.TabIndex = 0
		Me.label8.Text = "必須與其他軟體不相衝才能正常運作"
		'
		'defaultButton
		'
		Me.defaultButton.Location = New System.Drawing.Point(26, 279)
		Me.defaultButton.Name = "defaultButton"
		Me.defaultButton.Size = New System.Drawing.Size(81, 25)
		Me.defaultButton.TabIndex = 3
		Me.defaultButton.Text = "回復預設值"
		Me.defaultButton.UseVisualStyleBackColor = True
		AddHandler Me.defaultButton.Click, AddressOf Me.defaultButton_Click
		'
		'label9
		'
		Me.label9.AutoSize = True
		Me.label9.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.label9.ForeColor = System.Drawing.Color.Red
		Me.label9.Location = New System.Drawing.Point(43, 54)
		Me.label9.Name = "label9"
		Me.label9.Size = New System.Drawing.Size(203, 13)
		Me.label9.TabIndex = 0
		Me.label9.Text = "當您發現自訂快捷鍵已經錯亂時"
		'
		'label10
		'
		Me.label10.AutoSize = True
		Me.label10.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
		Me.label10.ForeColor = System.Drawing.Color.Red
		Me.label10.Location = New System.Drawing.Point(43, 76)
		Me.label10.Name = "label10"
		Me.label10.Size = New System.Drawing.Size(203, 13)
		Me.label10.TabIndex = 0
		Me.label10.Text = "請按下回復預設值就能回復正常"
		'
		'defineKeyForm
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(288, 317)
		Me.Controls.Add(Me.defaultButton)
		Me.Controls.Add(Me.cancelButton)
		Me.Controls.Add(Me.submitButton)
		Me.Controls.Add(Me.minMaxtextBox)
		Me.Controls.Add(Me.showTiptextBox)
		Me.Controls.Add(Me.volUptextBox)
		Me.Controls.Add(Me.pausetextBox)
		Me.Controls.Add(Me.volDowntextBox)
		Me.Controls.Add(Me.playtextBox)
		Me.Controls.Add(Me.label4)
		Me.Controls.Add(Me.label3)
		Me.Controls.Add(Me.label6)
		Me.Controls.Add(Me.label2)
		Me.Controls.Add(Me.label10)
		Me.Controls.Add(Me.label9)
		Me.Controls.Add(Me.label8)
		Me.Controls.Add(Me.label7)
		Me.Controls.Add(Me.label5)
		Me.Controls.Add(Me.label1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.Name = "defineKeyForm"
		Me.Text = "自行定義全域快捷鍵"
		AddHandler Load, AddressOf Me.defineKeyForm_Load
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Private label1 As System.Windows.Forms.Label
	Private playtextBox As System.Windows.Forms.TextBox
	Private label2 As System.Windows.Forms.Label
	Private pausetextBox As System.Windows.Forms.TextBox
	Private label3 As System.Windows.Forms.Label
	Private showTiptextBox As System.Windows.Forms.TextBox
	Private label4 As System.Windows.Forms.Label
	Private minMaxtextBox As System.Windows.Forms.TextBox
	Private label5 As System.Windows.Forms.Label
	Private label6 As System.Windows.Forms.Label
	Private volDowntextBox As System.Windows.Forms.TextBox
	Private volUptextBox As System.Windows.Forms.TextBox
	Private submitButton As System.Windows.Forms.Button
	Private cancelButton As System.Windows.Forms.Button
	Private label7 As System.Windows.Forms.Label
	Private label8 As System.Windows.Forms.Label
	Private defaultButton As System.Windows.Forms.Button
	Private label9 As System.Windows.Forms.Label
	Private label10 As System.Windows.Forms.Label

End Class
End Namespace
