Namespace TimeRadio.SubWindows
Partial Class addRadioList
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
        Me.components = New System.ComponentModel.Container()
        Me.checkedListBox1 = New System.Windows.Forms.CheckedListBox()
        Me.fromWEBButton = New System.Windows.Forms.Button()
        Me.submitButton = New System.Windows.Forms.Button()
        Me.manualButton = New System.Windows.Forms.Button()
        Me.openFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.toolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.updateButton = New System.Windows.Forms.Button()
        Me.deleteButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'checkedListBox1
        '
        Me.checkedListBox1.CheckOnClick = True
        Me.checkedListBox1.ColumnWidth = 1
        Me.checkedListBox1.Font = New System.Drawing.Font("PMingLiU", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.checkedListBox1.FormattingEnabled = True
        Me.checkedListBox1.Location = New System.Drawing.Point(7, 12)
        Me.checkedListBox1.Name = "checkedListBox1"
        Me.checkedListBox1.Size = New System.Drawing.Size(272, 164)
        Me.checkedListBox1.TabIndex = 0
        AddHandler Me.checkedListBox1.SelectedIndexChanged, AddressOf Me.checkedListBox1_SelectedIndexChanged
        AddHandler Me.checkedListBox1.ItemCheck, AddressOf Me.checkedListBox1_ItemCheck
        AddHandler Me.checkedListBox1.MouseMove, AddressOf Me.checkedListBox1_MouseMove
        AddHandler Me.checkedListBox1.Move, AddressOf Me.checkedListBox1_Move
        '
        'fromWEBButton
        '
        Me.fromWEBButton.Location = New System.Drawing.Point(7, 264)
        Me.fromWEBButton.Name = "fromWEBButton"
        Me.fromWEBButton.Size = New System.Drawing.Size(97, 23)
        Me.fromWEBButton.TabIndex = 1
        Me.fromWEBButton.Text = "網路上更新電台"
        Me.fromWEBButton.UseVisualStyleBackColor = True
        AddHandler Me.fromWEBButton.Click, AddressOf Me.fromWEBButton_Click
        '
        'submitButton
        '
        Me.submitButton.Location = New System.Drawing.Point(197, 249)
        Me.submitButton.Name = "submitButton"
        Me.submitButton.Size = New System.Drawing.Size(82, 33)
        Me.submitButton.TabIndex = 2
        Me.submitButton.Text = "確定"
        Me.submitButton.UseVisualStyleBackColor = True
        AddHandler Me.submitButton.Click, AddressOf Me.submitButton_Click
        '
        'manualButton
        '
        Me.manualButton.Location = New System.Drawing.Point(7, 238)
        Me.manualButton.Name = "manualButton"
        Me.manualButton.Size = New System.Drawing.Size(97, 23)
        Me.manualButton.TabIndex = 3
        Me.manualButton.Text = "手動加入新電台"
        Me.manualButton.UseVisualStyleBackColor = True
        AddHandler Me.manualButton.Click, AddressOf Me.manualButton_Click
        '
        'openFileDialog1
        '
        Me.openFileDialog1.FileName = "openFileDialog1"
        '
        'updateButton
        '
        Me.updateButton.Location = New System.Drawing.Point(7, 192)
        Me.updateButton.Name = "updateButton"
        Me.updateButton.Size = New System.Drawing.Size(75, 23)
        Me.updateButton.TabIndex = 5
        Me.updateButton.Text = "更新清單"
        Me.updateButton.UseVisualStyleBackColor = True
        AddHandler Me.updateButton.Click, AddressOf Me.updateButton_Click
        '
        'deleteButton
        '
        Me.deleteButton.Location = New System.Drawing.Point(214, 192)
        Me.deleteButton.Name = "deleteButton"
        Me.deleteButton.Size = New System.Drawing.Size(65, 23)
        Me.deleteButton.TabIndex = 6
        Me.deleteButton.Text = "刪除電台"
        Me.deleteButton.UseVisualStyleBackColor = True
        AddHandler Me.deleteButton.Click, AddressOf Me.deleteButton_Click
        '
        'addRadioList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 291)
        Me.ControlBox = False
        Me.Controls.Add(Me.submitButton)
        Me.Controls.Add(Me.checkedListBox1)
        Me.Controls.Add(Me.updateButton)
        Me.Controls.Add(Me.manualButton)
        Me.Controls.Add(Me.deleteButton)
        Me.Controls.Add(Me.fromWEBButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "addRadioList"
        Me.Text = "加入新電台"
        AddHandler Me.Load, AddressOf Me.addRadioList_Load
        Me.ResumeLayout(False)

    End Sub
    Private checkedListBox1 As System.Windows.Forms.CheckedListBox
    Private fromWEBButton As System.Windows.Forms.Button
    Private submitButton As System.Windows.Forms.Button
    Private manualButton As System.Windows.Forms.Button
    Private openFileDialog1 As System.Windows.Forms.OpenFileDialog
    Private toolTip1 As System.Windows.Forms.ToolTip
    Private updateButton As System.Windows.Forms.Button
    Private deleteButton As System.Windows.Forms.Button
End Class
End Namespace
