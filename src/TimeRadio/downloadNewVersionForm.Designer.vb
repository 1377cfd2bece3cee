Namespace TimeRadio
Partial Class downloadNewVersionForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(downloadNewVersionForm))
        Me.downloadButton = New System.Windows.Forms.Button()
        Me.visitWebSite = New System.Windows.Forms.Button()
        Me.newVersionLog = New System.Windows.Forms.TextBox()
        Me.DownloadProgressBar = New System.Windows.Forms.ProgressBar()
        Me.folderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.downloadText = New System.Windows.Forms.Label()
        Me.openNewVersionButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'downloadButton
        '
        Me.downloadButton.Location = New System.Drawing.Point(12, 12)
        Me.downloadButton.Name = "downloadButton"
        Me.downloadButton.Size = New System.Drawing.Size(80, 31)
        Me.downloadButton.TabIndex = 0
        Me.downloadButton.Text = "下載新版本"
        Me.downloadButton.UseVisualStyleBackColor = True
        AddHandler Me.downloadButton.Click, AddressOf Me.button1_Click
        '
        'visitWebSite
        '
        Me.visitWebSite.Location = New System.Drawing.Point(258, 32)
        Me.visitWebSite.Name = "visitWebSite"
        Me.visitWebSite.Size = New System.Drawing.Size(38, 20)
        Me.visitWebSite.TabIndex = 1
        Me.visitWebSite.Text = "說明"
        Me.visitWebSite.UseVisualStyleBackColor = True
        AddHandler Me.visitWebSite.Click, AddressOf Me.visitWebSite_Click
        '
        'newVersionLog
        '
        Me.newVersionLog.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.newVersionLog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.newVersionLog.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.newVersionLog.Location = New System.Drawing.Point(13, 87)
        Me.newVersionLog.Multiline = True
        Me.newVersionLog.Name = "newVersionLog"
        Me.newVersionLog.ReadOnly = True
        Me.newVersionLog.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.newVersionLog.Size = New System.Drawing.Size(283, 153)
        Me.newVersionLog.TabIndex = 2
        '
        'DownloadProgressBar
        '
        Me.DownloadProgressBar.Location = New System.Drawing.Point(12, 58)
        Me.DownloadProgressBar.Name = "DownloadProgressBar"
        Me.DownloadProgressBar.Size = New System.Drawing.Size(284, 23)
        Me.DownloadProgressBar.Step = 5
        Me.DownloadProgressBar.TabIndex = 3
        '
        'downloadText
        '
        Me.downloadText.AutoSize = True
        Me.downloadText.Font = New System.Drawing.Font("新細明體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.downloadText.ForeColor = System.Drawing.Color.Blue
        Me.downloadText.Location = New System.Drawing.Point(107, 21)
        Me.downloadText.Name = "downloadText"
        Me.downloadText.Size = New System.Drawing.Size(75, 13)
        Me.downloadText.TabIndex = 4
        Me.downloadText.Text = "等待操作..."
        '
        'openNewVersionButton
        '
        Me.openNewVersionButton.Location = New System.Drawing.Point(13, 13)
        Me.openNewVersionButton.Name = "openNewVersionButton"
        Me.openNewVersionButton.Size = New System.Drawing.Size(79, 30)
        Me.openNewVersionButton.TabIndex = 5
        Me.openNewVersionButton.Text = "開啟新版本"
        Me.openNewVersionButton.UseVisualStyleBackColor = True
        Me.openNewVersionButton.Visible = False
        AddHandler Me.openNewVersionButton.Click, AddressOf Me.openNewVersionButton_Click
        '
        'downloadNewVersionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(301, 249)
        Me.Controls.Add(Me.openNewVersionButton)
        Me.Controls.Add(Me.downloadText)
        Me.Controls.Add(Me.DownloadProgressBar)
        Me.Controls.Add(Me.newVersionLog)
        Me.Controls.Add(Me.visitWebSite)
        Me.Controls.Add(Me.downloadButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(50, 50)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "downloadNewVersionForm"
        Me.Text = "TimeRadio 新版本發行了!!!"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private downloadButton As System.Windows.Forms.Button
    Private visitWebSite As System.Windows.Forms.Button
    Private newVersionLog As System.Windows.Forms.TextBox
    Private DownloadProgressBar As System.Windows.Forms.ProgressBar
    Private folderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Private downloadText As System.Windows.Forms.Label
    Private openNewVersionButton As System.Windows.Forms.Button
End Class
End Namespace
