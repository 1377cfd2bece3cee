Namespace TimeRadio.SubWindows
Partial Class HowToImportSetting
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
        Me.label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.label1.Location = New System.Drawing.Point(12, 12)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(360, 110)
        Me.label1.TabIndex = 0
        Me.label1.Text = "1. 檔案 > 匯出TimeRadio設定檔: 將目前儲存的設定寫成一個 .reg 檔。" & vbLf & vbLf & _
            "2. 把這個 .reg 檔帶到另一台電腦，先關閉 TimeRadio。" & vbLf & vbLf & _
            "3. 用登錄編輯程式開啟該 .reg 檔以匯入設定 (在 Windows 上: 按兩下該檔)，再啟動 TimeRadio。"
        '
        'HowToImportSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 134)
        Me.Controls.Add(Me.label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "HowToImportSetting"
        Me.Text = "如何匯入設定檔"
        Me.ResumeLayout(False)

    End Sub
    Private label1 As System.Windows.Forms.Label
End Class
End Namespace
