Namespace TimeRadio.SubWindows
Partial Class offerForm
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.donatePictureBox = New System.Windows.Forms.PictureBox()
        CType(Me.donatePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'donatePictureBox
        '
        Me.donatePictureBox.Cursor = System.Windows.Forms.Cursors.Hand
        Me.donatePictureBox.Image = Global.TimeRadio.Properties.Resources.donate_btn
        Me.donatePictureBox.Location = New System.Drawing.Point(12, 12)
        Me.donatePictureBox.Name = "donatePictureBox"
        Me.donatePictureBox.Size = New System.Drawing.Size(160, 47)
        Me.donatePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.donatePictureBox.TabIndex = 0
        Me.donatePictureBox.TabStop = False
        AddHandler Me.donatePictureBox.Click, AddressOf Me.donatePictureBox_Click
        '
        'offerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(184, 71)
        Me.Controls.Add(Me.donatePictureBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "offerForm"
        Me.Text = "捐助"
        CType(Me.donatePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private donatePictureBox As System.Windows.Forms.PictureBox
End Class
End Namespace
