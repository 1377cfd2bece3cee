Namespace TimeAndOpenBroweser
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class tipForm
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

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tipLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'tipLabel
        '
        Me.tipLabel.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.tipLabel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.tipLabel.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.tipLabel.Location = New System.Drawing.Point(2, 9)
        Me.tipLabel.Name = "tipLabel"
        Me.tipLabel.Size = New System.Drawing.Size(298, 48)
        Me.tipLabel.TabIndex = 0
        Me.tipLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tipForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.ClientSize = New System.Drawing.Size(303, 65)
        Me.Controls.Add(Me.tipLabel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(1024, 768)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "tipForm"
        Me.Opacity = 0.8
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "TimeRadio"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents tipLabel As System.Windows.Forms.Label
End Class
End Namespace
