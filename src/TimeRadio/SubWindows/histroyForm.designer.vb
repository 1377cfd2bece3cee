Namespace TimeRadio.SubWindows
Partial Class histroyForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(histroyForm))
        Me.historyTextBox = New System.Windows.Forms.TextBox()
        Me.updateButton = New System.Windows.Forms.Button()
        Me.label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'historyTextBox
        '
        Me.historyTextBox.Font = New System.Drawing.Font("標楷體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.historyTextBox.Location = New System.Drawing.Point(12, 12)
        Me.historyTextBox.Multiline = True
        Me.historyTextBox.Name = "historyTextBox"
        Me.historyTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.historyTextBox.Size = New System.Drawing.Size(380, 218)
        Me.historyTextBox.TabIndex = 0
        Me.historyTextBox.Text = "空空如也"
        '
        'updateButton
        '
        Me.updateButton.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.updateButton.Location = New System.Drawing.Point(306, 237)
        Me.updateButton.Name = "updateButton"
        Me.updateButton.Size = New System.Drawing.Size(75, 23)
        Me.updateButton.TabIndex = 1
        Me.updateButton.Text = "Update"
        Me.updateButton.UseVisualStyleBackColor = True
        AddHandler Me.updateButton.Click, AddressOf Me.updateButton_Click
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(23, 241)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(119, 12)
        Me.label1.TabIndex = 2
        Me.label1.Text = "最多可記錄100筆資訊"
        '
        'histroyForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 267)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.updateButton)
        Me.Controls.Add(Me.historyTextBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "histroyForm"
        Me.Text = "歷史撥放歌曲"
        AddHandler Me.Load, AddressOf Me.histroyForm_Load
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private historyTextBox As System.Windows.Forms.TextBox
    Private updateButton As System.Windows.Forms.Button
    Private label1 As System.Windows.Forms.Label
End Class
End Namespace
