Namespace TimeAndOpenBroweser
Partial Class mainFrame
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainFrame))
        Me.toolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.nowShow = New System.Windows.Forms.Label()
        Me.recordButton = New System.Windows.Forms.Button()
        Me.buttonStart = New System.Windows.Forms.Button()
        Me.axWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.trackBarVolume = New System.Windows.Forms.TrackBar()
        Me.extendPictureButton = New System.Windows.Forms.PictureBox()
        Me.contextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.resumeWindow = New System.Windows.Forms.ToolStripMenuItem()
        Me.searchPlaying = New System.Windows.Forms.ToolStripMenuItem()
        Me.songTip = New System.Windows.Forms.ToolStripMenuItem()
        Me.msnShowMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuMute = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.menuStart = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuPause = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.notifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.label2 = New System.Windows.Forms.Label()
        Me.textHour = New System.Windows.Forms.TextBox()
        Me.textMin = New System.Windows.Forms.TextBox()
        Me.textYear = New System.Windows.Forms.TextBox()
        Me.textSec = New System.Windows.Forms.TextBox()
        Me.textMonth = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.textDay = New System.Windows.Forms.TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label9 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label10 = New System.Windows.Forms.Label()
        Me.panel2 = New System.Windows.Forms.Panel()
        Me.radioButton_close = New System.Windows.Forms.RadioButton()
        Me.radioButton_open = New System.Windows.Forms.RadioButton()
        Me.buttonFinalCountDown = New System.Windows.Forms.Button()
        Me.comboBox1 = New System.Windows.Forms.ComboBox()
        Me.panel1 = New System.Windows.Forms.Panel()
        Me.buttonControl = New System.Windows.Forms.Button()
        Me.menuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.檔案ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.autoRun = New System.Windows.Forms.ToolStripMenuItem()
        Me.autoPlay = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.history = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.exportSettingContext = New System.Windows.Forms.ToolStripMenuItem()
        Me.howToExportSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportSettingContext = New System.Windows.Forms.ToolStripMenuItem()
        Me.restoreSettingContext = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.關閉ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.songTipVisible = New System.Windows.Forms.ToolStripMenuItem()
        Me.searchLyrice = New System.Windows.Forms.ToolStripMenuItem()
        Me.搜尋正在播放的歌曲ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.songTip1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.msnShowMenu1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.isMinToSys = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.playMenuBtn = New System.Windows.Forms.ToolStripMenuItem()
        Me.pauseMenuBtn = New System.Windows.Forms.ToolStripMenuItem()
        Me.recordMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.selectRecordFileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.自訂ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.checkNewRadioFromWebsite = New System.Windows.Forms.ToolStripMenuItem()
        Me.addNewRadio = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.selectTemplate = New System.Windows.Forms.ToolStripMenuItem()
        Me.windowMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.balloonMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.背景ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.changeTitleColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.changeBackColor1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.restoreTitleColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.restoreBackColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.設置視窗透明度ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.seventy = New System.Windows.Forms.ToolStripMenuItem()
        Me.eighty = New System.Windows.Forms.ToolStripMenuItem()
        Me.ninety = New System.Windows.Forms.ToolStripMenuItem()
        Me.ninetyFive = New System.Windows.Forms.ToolStripMenuItem()
        Me.nintyEight = New System.Windows.Forms.ToolStripMenuItem()
        Me.hundred = New System.Windows.Forms.ToolStripMenuItem()
        Me.entendTimeSetting = New System.Windows.Forms.ToolStripMenuItem()
        Me.全域快捷鍵一覽表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.openHotKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.DefineKey = New System.Windows.Forms.ToolStripMenuItem()
        Me.whatisHotkey = New System.Windows.Forms.ToolStripMenuItem()
        Me.說明ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.checkNewVerison = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.addFansClub = New System.Windows.Forms.ToolStripMenuItem()
        Me.visitWebSite = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.使用說明ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.更新資訊ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.關於我ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.offerMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.button_tenSecond = New System.Windows.Forms.Button()
        Me.getWMPinfoTimer = New System.Windows.Forms.Timer(Me.components)
        Me.WMPstatsLabel = New System.Windows.Forms.Label()
        Me.mutePictureBox = New System.Windows.Forms.PictureBox()
        Me.openFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.axWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trackBarVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.extendPictureButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.contextMenuStrip1.SuspendLayout()
        Me.panel2.SuspendLayout()
        Me.panel1.SuspendLayout()
        Me.menuStrip1.SuspendLayout()
        CType(Me.mutePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'nowShow
        '
        Me.nowShow.AllowDrop = True
        Me.nowShow.AutoEllipsis = True
        Me.nowShow.Cursor = System.Windows.Forms.Cursors.Hand
        Me.nowShow.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.nowShow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.nowShow.Location = New System.Drawing.Point(0, 74)
        Me.nowShow.Name = "nowShow"
        Me.nowShow.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.nowShow.Size = New System.Drawing.Size(344, 51)
        Me.nowShow.TabIndex = 0
        Me.nowShow.Text = "等待選擇"
        Me.nowShow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.toolTip1.SetToolTip(Me.nowShow, "搜尋目前播放歌曲 (僅支援有動態顯示歌曲的頻道)")
        AddHandler Me.nowShow.MouseLeave, AddressOf Me.nowShow_MouseLeave
        AddHandler Me.nowShow.MouseMove, AddressOf Me.nowShow_MouseMove
        AddHandler Me.nowShow.Click, AddressOf Me.nowShow_Click
        AddHandler Me.nowShow.MouseClick, AddressOf Me.nowShow_MouseClick
        '
        'recordButton
        '
        Me.recordButton.ForeColor = System.Drawing.Color.Red
        Me.recordButton.Location = New System.Drawing.Point(619, 112)
        Me.recordButton.Name = "recordButton"
        Me.recordButton.Size = New System.Drawing.Size(24, 23)
        Me.recordButton.TabIndex = 21
        Me.recordButton.Text = "●"
        Me.toolTip1.SetToolTip(Me.recordButton, "按我開始錄音")
        Me.recordButton.UseVisualStyleBackColor = True
        Me.recordButton.Visible = False
        AddHandler Me.recordButton.Click, AddressOf Me.recordButton_Click
        '
        'buttonStart
        '
        Me.buttonStart.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.buttonStart.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.buttonStart.ForeColor = System.Drawing.Color.Blue
        Me.buttonStart.Location = New System.Drawing.Point(420, 112)
        Me.buttonStart.Name = "buttonStart"
        Me.buttonStart.Size = New System.Drawing.Size(101, 33)
        Me.buttonStart.TabIndex = 11
        Me.buttonStart.Text = "播放"
        Me.toolTip1.SetToolTip(Me.buttonStart, "按我開始播放 快捷鍵F11")
        Me.buttonStart.UseVisualStyleBackColor = True
        Me.buttonStart.Visible = False
        AddHandler Me.buttonStart.Click, AddressOf Me.buttonRecv_Click
        '
        'axWindowsMediaPlayer1
        '
        Me.axWindowsMediaPlayer1.Enabled = True
        Me.axWindowsMediaPlayer1.Location = New System.Drawing.Point(402, 23)
        Me.axWindowsMediaPlayer1.Name = "axWindowsMediaPlayer1"
        Me.axWindowsMediaPlayer1.OcxState = CType(resources.GetObject("axWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.axWindowsMediaPlayer1.Size = New System.Drawing.Size(324, 63)
        Me.axWindowsMediaPlayer1.TabIndex = 7
        Me.toolTip1.SetToolTip(Me.axWindowsMediaPlayer1, "按我捲動滾輪可以調整音量喔!")
        Me.axWindowsMediaPlayer1.Visible = False
        '
        'trackBarVolume
        '
        Me.trackBarVolume.Location = New System.Drawing.Point(263, 142)
        Me.trackBarVolume.Maximum = 100
        Me.trackBarVolume.Name = "trackBarVolume"
        Me.trackBarVolume.Size = New System.Drawing.Size(82, 45)
        Me.trackBarVolume.TabIndex = 22
        Me.trackBarVolume.TickStyle = System.Windows.Forms.TickStyle.None
        Me.toolTip1.SetToolTip(Me.trackBarVolume, "滾動滾輪可直接調整音量喔!")
        Me.trackBarVolume.Value = 30
        AddHandler Me.trackBarVolume.ValueChanged, AddressOf Me.trackBarVolume_ValueChanged
        AddHandler Me.trackBarVolume.MouseWheel, AddressOf Me.Wheel
        '
        'extendPictureButton
        '
        Me.extendPictureButton.Image = Global.TimeRadio.Properties.Resources.downtrin
        Me.extendPictureButton.Location = New System.Drawing.Point(157, 151)
        Me.extendPictureButton.Name = "extendPictureButton"
        Me.extendPictureButton.Size = New System.Drawing.Size(28, 16)
        Me.extendPictureButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.extendPictureButton.TabIndex = 25
        Me.extendPictureButton.TabStop = False
        Me.toolTip1.SetToolTip(Me.extendPictureButton, "展開時間設定")
        Me.extendPictureButton.Visible = False
        AddHandler Me.extendPictureButton.Click, AddressOf Me.extendPictureButton_Click
        '
        'contextMenuStrip1
        '
        Me.contextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.resumeWindow, Me.searchPlaying, Me.songTip, Me.msnShowMenu, Me.toolStripSeparator1, Me.menuMute, Me.toolStripSeparator2, Me.menuStart, Me.menuPause, Me.toolStripSeparator9, Me.toolStripMenuItem1})
        Me.contextMenuStrip1.Name = "contextMenuStrip1"
        Me.contextMenuStrip1.Size = New System.Drawing.Size(220, 198)
        '
        'resumeWindow
        '
        Me.resumeWindow.Name = "resumeWindow"
        Me.resumeWindow.Size = New System.Drawing.Size(219, 22)
        Me.resumeWindow.Text = "縮小/恢復視窗"
        AddHandler Me.resumeWindow.Click, AddressOf Me.resumeWindow_Click
        '
        'searchPlaying
        '
        Me.searchPlaying.Name = "searchPlaying"
        Me.searchPlaying.Size = New System.Drawing.Size(219, 22)
        Me.searchPlaying.Text = "搜尋正在播放的歌曲"
        AddHandler Me.searchPlaying.Click, AddressOf Me.searchPlaying_Click
        '
        'songTip
        '
        Me.songTip.Checked = True
        Me.songTip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.songTip.Name = "songTip"
        Me.songTip.Size = New System.Drawing.Size(219, 22)
        Me.songTip.Text = "提示歌曲資訊"
        AddHandler Me.songTip.Click, AddressOf Me.songTip_Click
        '
        'msnShowMenu
        '
        Me.msnShowMenu.Checked = True
        Me.msnShowMenu.CheckState = System.Windows.Forms.CheckState.Checked
        Me.msnShowMenu.Name = "msnShowMenu"
        Me.msnShowMenu.Size = New System.Drawing.Size(219, 22)
        Me.msnShowMenu.Text = "在msn顯示正在播放的歌曲"
        AddHandler Me.msnShowMenu.Click, AddressOf Me.msnShowMenu1_Click
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(216, 6)
        '
        'menuMute
        '
        Me.menuMute.Name = "menuMute"
        Me.menuMute.Size = New System.Drawing.Size(219, 22)
        Me.menuMute.Text = "靜音"
        AddHandler Me.menuMute.Click, AddressOf Me.menuMute_Click
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(216, 6)
        '
        'menuStart
        '
        Me.menuStart.Name = "menuStart"
        Me.menuStart.Size = New System.Drawing.Size(219, 22)
        Me.menuStart.Text = "播放"
        AddHandler Me.menuStart.Click, AddressOf Me.menuStart_Click
        '
        'menuPause
        '
        Me.menuPause.Name = "menuPause"
        Me.menuPause.Size = New System.Drawing.Size(219, 22)
        Me.menuPause.Text = "暫停 "
        AddHandler Me.menuPause.Click, AddressOf Me.menuPause_Click
        '
        'toolStripSeparator9
        '
        Me.toolStripSeparator9.Name = "toolStripSeparator9"
        Me.toolStripSeparator9.Size = New System.Drawing.Size(216, 6)
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Me.toolStripMenuItem1.Size = New System.Drawing.Size(219, 22)
        Me.toolStripMenuItem1.Text = "離開"
        AddHandler Me.toolStripMenuItem1.Click, AddressOf Me.menuExit_Click
        '
        'notifyIcon1
        '
        Me.notifyIcon1.Icon = CType(resources.GetObject("notifyIcon1.Icon"), System.Drawing.Icon)
        AddHandler Me.notifyIcon1.DoubleClick, AddressOf Me.notifyIcon1_DoubleClick
        AddHandler Me.notifyIcon1.MouseClick, AddressOf Me.notifyIcon1_MouseClick
        AddHandler Me.notifyIcon1.MouseDoubleClick, AddressOf Me.notifyIcon1_MouseDoubleClick
        '
        'timer1
        '
        Me.timer1.Interval = 5000
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(3, 10)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(214, 12)
        Me.label2.TabIndex = 0
        Me.label2.Text = "填入要自動動作的時間(24小時制):  自動"
        '
        'textHour
        '
        Me.textHour.Location = New System.Drawing.Point(180, 30)
        Me.textHour.Name = "textHour"
        Me.textHour.Size = New System.Drawing.Size(29, 22)
        Me.textHour.TabIndex = 2
        Me.textHour.Text = "6"
        Me.textHour.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'textMin
        '
        Me.textMin.Location = New System.Drawing.Point(232, 30)
        Me.textMin.Name = "textMin"
        Me.textMin.Size = New System.Drawing.Size(23, 22)
        Me.textMin.TabIndex = 3
        Me.textMin.Text = "0"
        Me.textMin.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'textYear
        '
        Me.textYear.Location = New System.Drawing.Point(6, 30)
        Me.textYear.Name = "textYear"
        Me.textYear.Size = New System.Drawing.Size(47, 22)
        Me.textYear.TabIndex = 5
        Me.textYear.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'textSec
        '
        Me.textSec.Location = New System.Drawing.Point(276, 30)
        Me.textSec.Name = "textSec"
        Me.textSec.Size = New System.Drawing.Size(29, 22)
        Me.textSec.TabIndex = 4
        Me.textSec.Text = "0"
        Me.textSec.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'textMonth
        '
        Me.textMonth.Location = New System.Drawing.Point(76, 30)
        Me.textMonth.Name = "textMonth"
        Me.textMonth.Size = New System.Drawing.Size(23, 22)
        Me.textMonth.TabIndex = 6
        Me.textMonth.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(213, 35)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(17, 12)
        Me.label3.TabIndex = 2
        Me.label3.Text = "時"
        '
        'textDay
        '
        Me.textDay.Location = New System.Drawing.Point(125, 30)
        Me.textDay.Name = "textDay"
        Me.textDay.Size = New System.Drawing.Size(29, 22)
        Me.textDay.TabIndex = 1
        Me.textDay.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Location = New System.Drawing.Point(56, 35)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(17, 12)
        Me.label8.TabIndex = 2
        Me.label8.Text = "年"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(258, 35)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(17, 12)
        Me.label4.TabIndex = 2
        Me.label4.Text = "分"
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Location = New System.Drawing.Point(105, 35)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(17, 12)
        Me.label9.TabIndex = 2
        Me.label9.Text = "月"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(307, 35)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(17, 12)
        Me.label5.TabIndex = 2
        Me.label5.Text = "秒"
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Location = New System.Drawing.Point(157, 35)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(17, 12)
        Me.label10.TabIndex = 2
        Me.label10.Text = "日"
        '
        'panel2
        '
        Me.panel2.Controls.Add(Me.label10)
        Me.panel2.Controls.Add(Me.radioButton_close)
        Me.panel2.Controls.Add(Me.label5)
        Me.panel2.Controls.Add(Me.radioButton_open)
        Me.panel2.Controls.Add(Me.label9)
        Me.panel2.Controls.Add(Me.label4)
        Me.panel2.Controls.Add(Me.label8)
        Me.panel2.Controls.Add(Me.textDay)
        Me.panel2.Controls.Add(Me.label3)
        Me.panel2.Controls.Add(Me.textMonth)
        Me.panel2.Controls.Add(Me.textSec)
        Me.panel2.Controls.Add(Me.textYear)
        Me.panel2.Controls.Add(Me.textMin)
        Me.panel2.Controls.Add(Me.textHour)
        Me.panel2.Controls.Add(Me.label2)
        Me.panel2.Location = New System.Drawing.Point(11, 180)
        Me.panel2.Name = "panel2"
        Me.panel2.Size = New System.Drawing.Size(325, 59)
        Me.panel2.TabIndex = 17
        '
        'radioButton_close
        '
        Me.radioButton_close.AutoSize = True
        Me.radioButton_close.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.radioButton_close.Location = New System.Drawing.Point(269, 8)
        Me.radioButton_close.Name = "radioButton_close"
        Me.radioButton_close.Size = New System.Drawing.Size(49, 16)
        Me.radioButton_close.TabIndex = 22
        Me.radioButton_close.TabStop = True
        Me.radioButton_close.Text = "關閉"
        Me.radioButton_close.UseVisualStyleBackColor = True
        '
        'radioButton_open
        '
        Me.radioButton_open.AutoSize = True
        Me.radioButton_open.Checked = True
        Me.radioButton_open.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.radioButton_open.Location = New System.Drawing.Point(219, 8)
        Me.radioButton_open.Name = "radioButton_open"
        Me.radioButton_open.Size = New System.Drawing.Size(49, 16)
        Me.radioButton_open.TabIndex = 22
        Me.radioButton_open.TabStop = True
        Me.radioButton_open.Text = "開啟"
        Me.radioButton_open.UseVisualStyleBackColor = True
        '
        'buttonFinalCountDown
        '
        Me.buttonFinalCountDown.Location = New System.Drawing.Point(136, 245)
        Me.buttonFinalCountDown.Name = "buttonFinalCountDown"
        Me.buttonFinalCountDown.Size = New System.Drawing.Size(81, 23)
        Me.buttonFinalCountDown.TabIndex = 12
        Me.buttonFinalCountDown.Text = "開始倒數"
        Me.buttonFinalCountDown.UseVisualStyleBackColor = True
        AddHandler Me.buttonFinalCountDown.Click, AddressOf Me.buttonFinalCountDown_Click
        '
        'comboBox1
        '
        Me.comboBox1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.comboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBox1.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.comboBox1.FormattingEnabled = True
        Me.comboBox1.Location = New System.Drawing.Point(14, 16)
        Me.comboBox1.Name = "comboBox1"
        Me.comboBox1.Size = New System.Drawing.Size(238, 23)
        Me.comboBox1.TabIndex = 11
        AddHandler Me.comboBox1.SelectionChangeCommitted, AddressOf Me.comboBox1_SelectionChangeCommitted
        AddHandler Me.comboBox1.KeyPress, AddressOf Me.comboBox1_KeyPress
        '
        'panel1
        '
        Me.panel1.Controls.Add(Me.buttonControl)
        Me.panel1.Controls.Add(Me.comboBox1)
        Me.panel1.Location = New System.Drawing.Point(14, 23)
        Me.panel1.Name = "panel1"
        Me.panel1.Size = New System.Drawing.Size(315, 47)
        Me.panel1.TabIndex = 0
        '
        'buttonControl
        '
        Me.buttonControl.Image = CType(resources.GetObject("buttonControl.Image"), System.Drawing.Image)
        Me.buttonControl.Location = New System.Drawing.Point(270, 10)
        Me.buttonControl.Name = "buttonControl"
        Me.buttonControl.Size = New System.Drawing.Size(37, 37)
        Me.buttonControl.TabIndex = 23
        Me.buttonControl.UseVisualStyleBackColor = True
        AddHandler Me.buttonControl.Click, AddressOf Me.buttonControl_Click
        '
        'menuStrip1
        '
        Me.menuStrip1.BackColor = System.Drawing.Color.WhiteSmoke
        Me.menuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.檔案ToolStripMenuItem, Me.songTipVisible, Me.自訂ToolStripMenuItem, Me.全域快捷鍵一覽表ToolStripMenuItem, Me.說明ToolStripMenuItem1})
        Me.menuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.menuStrip1.Name = "menuStrip1"
        Me.menuStrip1.Size = New System.Drawing.Size(344, 24)
        Me.menuStrip1.TabIndex = 20
        Me.menuStrip1.Text = "menuStrip1"
        '
        '檔案ToolStripMenuItem
        '
        Me.檔案ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.autoRun, Me.autoPlay, Me.toolStripSeparator10, Me.history, Me.toolStripSeparator6, Me.exportSettingContext, Me.howToExportSetting, Me.ImportSettingContext, Me.restoreSettingContext, Me.toolStripSeparator13, Me.關閉ToolStripMenuItem})
        Me.檔案ToolStripMenuItem.Name = "檔案ToolStripMenuItem"
        Me.檔案ToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.檔案ToolStripMenuItem.Text = "檔案"
        '
        'autoRun
        '
        Me.autoRun.Name = "autoRun"
        Me.autoRun.Size = New System.Drawing.Size(198, 22)
        Me.autoRun.Text = "開機時自動啟動"
        AddHandler Me.autoRun.Click, AddressOf Me.autoRun_Click
        '
        'autoPlay
        '
        Me.autoPlay.Name = "autoPlay"
        Me.autoPlay.Size = New System.Drawing.Size(198, 22)
        Me.autoPlay.Text = "啟動時自動撥放"
        AddHandler Me.autoPlay.Click, AddressOf Me.autoPlay_Click
        '
        'toolStripSeparator10
        '
        Me.toolStripSeparator10.Name = "toolStripSeparator10"
        Me.toolStripSeparator10.Size = New System.Drawing.Size(195, 6)
        '
        'history
        '
        Me.history.Name = "history"
        Me.history.Size = New System.Drawing.Size(198, 22)
        Me.history.Text = "播放歷史"
        AddHandler Me.history.Click, AddressOf Me.history_Click
        '
        'toolStripSeparator6
        '
        Me.toolStripSeparator6.Name = "toolStripSeparator6"
        Me.toolStripSeparator6.Size = New System.Drawing.Size(195, 6)
        '
        'exportSettingContext
        '
        Me.exportSettingContext.Name = "exportSettingContext"
        Me.exportSettingContext.Size = New System.Drawing.Size(198, 22)
        Me.exportSettingContext.Text = "匯出TimeRadio設定檔"
        AddHandler Me.exportSettingContext.Click, AddressOf Me.exportSetting_Click
        '
        'howToExportSetting
        '
        Me.howToExportSetting.Name = "howToExportSetting"
        Me.howToExportSetting.Size = New System.Drawing.Size(198, 22)
        Me.howToExportSetting.Text = "如何匯入設定檔"
        AddHandler Me.howToExportSetting.Click, AddressOf Me.howToExportSetting_Click
        '
        'ImportSettingContext
        '
        Me.ImportSettingContext.Name = "ImportSettingContext"
        Me.ImportSettingContext.Size = New System.Drawing.Size(198, 22)
        Me.ImportSettingContext.Text = "讀取TimeRadio設定檔"
        Me.ImportSettingContext.Visible = False
        AddHandler Me.ImportSettingContext.Click, AddressOf Me.ImportSettingContext_Click
        '
        'restoreSettingContext
        '
        Me.restoreSettingContext.Name = "restoreSettingContext"
        Me.restoreSettingContext.Size = New System.Drawing.Size(198, 22)
        Me.restoreSettingContext.Text = "回復TimeRadio預設值"
        AddHandler Me.restoreSettingContext.Click, AddressOf Me.restoreSettingContext_Click
        '
        'toolStripSeparator13
        '
        Me.toolStripSeparator13.Name = "toolStripSeparator13"
        Me.toolStripSeparator13.Size = New System.Drawing.Size(195, 6)
        '
        '關閉ToolStripMenuItem
        '
        Me.關閉ToolStripMenuItem.Name = "關閉ToolStripMenuItem"
        Me.關閉ToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.關閉ToolStripMenuItem.Text = "關閉"
        AddHandler Me.關閉ToolStripMenuItem.Click, AddressOf Me.關閉ToolStripMenuItem_Click
        '
        'songTipVisible
        '
        Me.songTipVisible.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.searchLyrice, Me.搜尋正在播放的歌曲ToolStripMenuItem, Me.songTip1, Me.msnShowMenu1, Me.toolStripSeparator5, Me.isMinToSys, Me.toolStripSeparator3, Me.playMenuBtn, Me.pauseMenuBtn, Me.recordMenuItem, Me.selectRecordFileMenuItem})
        Me.songTipVisible.Name = "songTipVisible"
        Me.songTipVisible.Size = New System.Drawing.Size(44, 20)
        Me.songTipVisible.Text = "控制"
        '
        'searchLyrice
        '
        Me.searchLyrice.Name = "searchLyrice"
        Me.searchLyrice.Size = New System.Drawing.Size(219, 22)
        Me.searchLyrice.Text = "找歌詞"
        Me.searchLyrice.Visible = False
        AddHandler Me.searchLyrice.Click, AddressOf Me.searchLyrice_Click
        '
        '搜尋正在播放的歌曲ToolStripMenuItem
        '
        Me.搜尋正在播放的歌曲ToolStripMenuItem.Name = "搜尋正在播放的歌曲ToolStripMenuItem"
        Me.搜尋正在播放的歌曲ToolStripMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.搜尋正在播放的歌曲ToolStripMenuItem.Text = "搜尋正在播放的歌曲"
        Me.搜尋正在播放的歌曲ToolStripMenuItem.ToolTipText = "直接按下正在播放的歌曲也可以直接搜尋喔"
        AddHandler Me.搜尋正在播放的歌曲ToolStripMenuItem.Click, AddressOf Me.搜尋正在播放的歌曲ToolStripMenuItem_Click
        '
        'songTip1
        '
        Me.songTip1.Checked = True
        Me.songTip1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.songTip1.Name = "songTip1"
        Me.songTip1.Size = New System.Drawing.Size(219, 22)
        Me.songTip1.Text = "提示歌曲資訊"
        AddHandler Me.songTip1.Click, AddressOf Me.提示歌曲資訊ToolStripMenuItem_Click
        '
        'msnShowMenu1
        '
        Me.msnShowMenu1.Checked = True
        Me.msnShowMenu1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.msnShowMenu1.Name = "msnShowMenu1"
        Me.msnShowMenu1.Size = New System.Drawing.Size(219, 22)
        Me.msnShowMenu1.Text = "在msn顯示正在播放的歌曲"
        AddHandler Me.msnShowMenu1.Click, AddressOf Me.msnShowMenu_Click
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(216, 6)
        '
        'isMinToSys
        '
        Me.isMinToSys.Checked = True
        Me.isMinToSys.CheckState = System.Windows.Forms.CheckState.Checked
        Me.isMinToSys.Name = "isMinToSys"
        Me.isMinToSys.Size = New System.Drawing.Size(219, 22)
        Me.isMinToSys.Text = "縮小縮置系統列"
        AddHandler Me.isMinToSys.Click, AddressOf Me.isMinToSys_Click
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(216, 6)
        '
        'playMenuBtn
        '
        Me.playMenuBtn.Name = "playMenuBtn"
        Me.playMenuBtn.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.playMenuBtn.Size = New System.Drawing.Size(219, 22)
        Me.playMenuBtn.Text = "播放"
        AddHandler Me.playMenuBtn.Click, AddressOf Me.playMenuBtn_Click
        '
        'pauseMenuBtn
        '
        Me.pauseMenuBtn.Name = "pauseMenuBtn"
        Me.pauseMenuBtn.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.pauseMenuBtn.Size = New System.Drawing.Size(219, 22)
        Me.pauseMenuBtn.Text = "暫停"
        AddHandler Me.pauseMenuBtn.Click, AddressOf Me.pauseMenuBtn_Click
        '
        'recordMenuItem
        '
        Me.recordMenuItem.Name = "recordMenuItem"
        Me.recordMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.recordMenuItem.Text = "錄音"
        Me.recordMenuItem.Visible = False
        '
        'selectRecordFileMenuItem
        '
        Me.selectRecordFileMenuItem.Name = "selectRecordFileMenuItem"
        Me.selectRecordFileMenuItem.Size = New System.Drawing.Size(219, 22)
        Me.selectRecordFileMenuItem.Text = "選擇錄音文件存放目錄"
        Me.selectRecordFileMenuItem.Visible = False
        AddHandler Me.selectRecordFileMenuItem.Click, AddressOf Me.選擇錄音文件存放目錄ToolStripMenuItem_Click
        '
        '自訂ToolStripMenuItem
        '
        Me.自訂ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.checkNewRadioFromWebsite, Me.addNewRadio, Me.toolStripSeparator11, Me.selectTemplate, Me.toolStripSeparator7, Me.背景ToolStripMenuItem, Me.設置視窗透明度ToolStripMenuItem, Me.entendTimeSetting})
        Me.自訂ToolStripMenuItem.Name = "自訂ToolStripMenuItem"
        Me.自訂ToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.自訂ToolStripMenuItem.Text = "自訂"
        '
        'checkNewRadioFromWebsite
        '
        Me.checkNewRadioFromWebsite.Name = "checkNewRadioFromWebsite"
        Me.checkNewRadioFromWebsite.Size = New System.Drawing.Size(196, 22)
        Me.checkNewRadioFromWebsite.Text = "檢查是否有新電台"
        AddHandler Me.checkNewRadioFromWebsite.Click, AddressOf Me.checkNewRadioFromWebsite_Click_1
        '
        'addNewRadio
        '
        Me.addNewRadio.Name = "addNewRadio"
        Me.addNewRadio.Size = New System.Drawing.Size(196, 22)
        Me.addNewRadio.Text = "加入新電台"
        AddHandler Me.addNewRadio.Click, AddressOf Me.addNewRadio_Click
        '
        'toolStripSeparator11
        '
        Me.toolStripSeparator11.Name = "toolStripSeparator11"
        Me.toolStripSeparator11.Size = New System.Drawing.Size(193, 6)
        '
        'selectTemplate
        '
        Me.selectTemplate.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.windowMenuItem, Me.balloonMenuItem})
        Me.selectTemplate.Name = "selectTemplate"
        Me.selectTemplate.Size = New System.Drawing.Size(196, 22)
        Me.selectTemplate.Text = "選擇歌曲提示視窗樣式"
        '
        'windowMenuItem
        '
        Me.windowMenuItem.Name = "windowMenuItem"
        Me.windowMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.windowMenuItem.Text = "一般視窗"
        AddHandler Me.windowMenuItem.Click, AddressOf Me.windowMenuItem_Click
        '
        'balloonMenuItem
        '
        Me.balloonMenuItem.Checked = True
        Me.balloonMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.balloonMenuItem.Name = "balloonMenuItem"
        Me.balloonMenuItem.Size = New System.Drawing.Size(136, 22)
        Me.balloonMenuItem.Text = "氣泡式視窗"
        AddHandler Me.balloonMenuItem.Click, AddressOf Me.balloonMenuItem_Click
        '
        'toolStripSeparator7
        '
        Me.toolStripSeparator7.Name = "toolStripSeparator7"
        Me.toolStripSeparator7.Size = New System.Drawing.Size(193, 6)
        '
        '背景ToolStripMenuItem
        '
        Me.背景ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.changeTitleColor, Me.changeBackColor1, Me.restoreTitleColor, Me.restoreBackColor})
        Me.背景ToolStripMenuItem.Name = "背景ToolStripMenuItem"
        Me.背景ToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.背景ToolStripMenuItem.Text = "背景"
        '
        'changeTitleColor
        '
        Me.changeTitleColor.Name = "changeTitleColor"
        Me.changeTitleColor.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.changeTitleColor.Size = New System.Drawing.Size(169, 22)
        Me.changeTitleColor.Text = "換個標題色吧"
        AddHandler Me.changeTitleColor.Click, AddressOf Me.changeTitleColor_Click
        '
        'changeBackColor1
        '
        Me.changeBackColor1.Name = "changeBackColor1"
        Me.changeBackColor1.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.changeBackColor1.Size = New System.Drawing.Size(169, 22)
        Me.changeBackColor1.Text = "換個背景色吧"
        AddHandler Me.changeBackColor1.Click, AddressOf Me.changeBackColor1_Click
        '
        'restoreTitleColor
        '
        Me.restoreTitleColor.Name = "restoreTitleColor"
        Me.restoreTitleColor.Size = New System.Drawing.Size(169, 22)
        Me.restoreTitleColor.Text = "還原預設標題色"
        AddHandler Me.restoreTitleColor.Click, AddressOf Me.restoreTitleColor_Click
        '
        'restoreBackColor
        '
        Me.restoreBackColor.Name = "restoreBackColor"
        Me.restoreBackColor.Size = New System.Drawing.Size(169, 22)
        Me.restoreBackColor.Text = "還原預設背景色"
        AddHandler Me.restoreBackColor.Click, AddressOf Me.restoreBackColor_Click
        '
        '設置視窗透明度ToolStripMenuItem
        '
        Me.設置視窗透明度ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.seventy, Me.eighty, Me.ninety, Me.ninetyFive, Me.nintyEight, Me.hundred})
        Me.設置視窗透明度ToolStripMenuItem.Name = "設置視窗透明度ToolStripMenuItem"
        Me.設置視窗透明度ToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.設置視窗透明度ToolStripMenuItem.Text = "設置視窗透明度"
        '
        'seventy
        '
        Me.seventy.Name = "seventy"
        Me.seventy.Size = New System.Drawing.Size(108, 22)
        Me.seventy.Text = "70%"
        AddHandler Me.seventy.MouseMove, AddressOf Me.seventy_MouseMove
        AddHandler Me.seventy.Click, AddressOf Me.seventy_Click
        '
        'eighty
        '
        Me.eighty.Name = "eighty"
        Me.eighty.Size = New System.Drawing.Size(108, 22)
        Me.eighty.Text = "80%"
        AddHandler Me.eighty.MouseMove, AddressOf Me.eighty_MouseMove
        AddHandler Me.eighty.Click, AddressOf Me.eighty_Click
        '
        'ninety
        '
        Me.ninety.Name = "ninety"
        Me.ninety.Size = New System.Drawing.Size(108, 22)
        Me.ninety.Text = "90%"
        AddHandler Me.ninety.MouseMove, AddressOf Me.ninety_MouseMove
        AddHandler Me.ninety.Click, AddressOf Me.ninety_Click
        '
        'ninetyFive
        '
        Me.ninetyFive.Name = "ninetyFive"
        Me.ninetyFive.Size = New System.Drawing.Size(108, 22)
        Me.ninetyFive.Text = "95%"
        AddHandler Me.ninetyFive.MouseMove, AddressOf Me.ninetyFive_MouseMove
        AddHandler Me.ninetyFive.Click, AddressOf Me.ninetyFive_Click
        '
        'nintyEight
        '
        Me.nintyEight.Name = "nintyEight"
        Me.nintyEight.Size = New System.Drawing.Size(108, 22)
        Me.nintyEight.Text = "98%"
        AddHandler Me.nintyEight.Click, AddressOf Me.nintyEight_Click
        '
        'hundred
        '
        Me.hundred.Name = "hundred"
        Me.hundred.Size = New System.Drawing.Size(108, 22)
        Me.hundred.Text = "100%"
        AddHandler Me.hundred.MouseMove, AddressOf Me.hundred_MouseMove
        AddHandler Me.hundred.Click, AddressOf Me.hundred_Click
        '
        'entendTimeSetting
        '
        Me.entendTimeSetting.Name = "entendTimeSetting"
        Me.entendTimeSetting.Size = New System.Drawing.Size(196, 22)
        Me.entendTimeSetting.Text = "展開時間設定"
        AddHandler Me.entendTimeSetting.Click, AddressOf Me.entendTimeSetting_Click
        '
        '全域快捷鍵一覽表ToolStripMenuItem
        '
        Me.全域快捷鍵一覽表ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.openHotKey, Me.DefineKey, Me.whatisHotkey})
        Me.全域快捷鍵一覽表ToolStripMenuItem.Name = "全域快捷鍵一覽表ToolStripMenuItem"
        Me.全域快捷鍵一覽表ToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.全域快捷鍵一覽表ToolStripMenuItem.Text = "全域快捷鍵"
        '
        'openHotKey
        '
        Me.openHotKey.Checked = True
        Me.openHotKey.CheckState = System.Windows.Forms.CheckState.Checked
        Me.openHotKey.Name = "openHotKey"
        Me.openHotKey.Size = New System.Drawing.Size(172, 22)
        Me.openHotKey.Text = "開啟全域快捷鍵"
        AddHandler Me.openHotKey.Click, AddressOf Me.openHotKey_Click
        '
        'DefineKey
        '
        Me.DefineKey.Name = "DefineKey"
        Me.DefineKey.Size = New System.Drawing.Size(172, 22)
        Me.DefineKey.Text = "自訂全域快捷鍵"
        AddHandler Me.DefineKey.Click, AddressOf Me.DefineKey_Click
        '
        'whatisHotkey
        '
        Me.whatisHotkey.Name = "whatisHotkey"
        Me.whatisHotkey.Size = New System.Drawing.Size(172, 22)
        Me.whatisHotkey.Text = "什麼是全域快捷鍵"
        AddHandler Me.whatisHotkey.Click, AddressOf Me.whatisHotkey_Click
        '
        '說明ToolStripMenuItem1
        '
        Me.說明ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.checkNewVerison, Me.toolStripSeparator12, Me.addFansClub, Me.visitWebSite, Me.toolStripSeparator4, Me.使用說明ToolStripMenuItem, Me.更新資訊ToolStripMenuItem, Me.toolStripSeparator8, Me.關於我ToolStripMenuItem, Me.offerMenuItem})
        Me.說明ToolStripMenuItem1.Name = "說明ToolStripMenuItem1"
        Me.說明ToolStripMenuItem1.Size = New System.Drawing.Size(44, 20)
        Me.說明ToolStripMenuItem1.Text = "說明"
        '
        'checkNewVerison
        '
        Me.checkNewVerison.Name = "checkNewVerison"
        Me.checkNewVerison.Size = New System.Drawing.Size(174, 22)
        Me.checkNewVerison.Text = "檢查是否有新版本"
        AddHandler Me.checkNewVerison.Click, AddressOf Me.checkNewVerison_Click
        '
        'toolStripSeparator12
        '
        Me.toolStripSeparator12.Name = "toolStripSeparator12"
        Me.toolStripSeparator12.Size = New System.Drawing.Size(171, 6)
        '
        'addFansClub
        '
        Me.addFansClub.Name = "addFansClub"
        Me.addFansClub.Size = New System.Drawing.Size(174, 22)
        Me.addFansClub.Text = "TimeRadio粉絲團"
        AddHandler Me.addFansClub.Click, AddressOf Me.addFansClub_Click
        '
        'visitWebSite
        '
        Me.visitWebSite.Name = "visitWebSite"
        Me.visitWebSite.Size = New System.Drawing.Size(174, 22)
        Me.visitWebSite.Text = "拜訪官方網站"
        AddHandler Me.visitWebSite.Click, AddressOf Me.visitWebSite_Click
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(171, 6)
        '
        '使用說明ToolStripMenuItem
        '
        Me.使用說明ToolStripMenuItem.Name = "使用說明ToolStripMenuItem"
        Me.使用說明ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.使用說明ToolStripMenuItem.Text = "使用說明"
        AddHandler Me.使用說明ToolStripMenuItem.Click, AddressOf Me.使用說明ToolStripMenuItem_Click
        '
        '更新資訊ToolStripMenuItem
        '
        Me.更新資訊ToolStripMenuItem.Name = "更新資訊ToolStripMenuItem"
        Me.更新資訊ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.更新資訊ToolStripMenuItem.Text = "更新資訊"
        AddHandler Me.更新資訊ToolStripMenuItem.Click, AddressOf Me.更新資訊ToolStripMenuItem_Click
        '
        'toolStripSeparator8
        '
        Me.toolStripSeparator8.Name = "toolStripSeparator8"
        Me.toolStripSeparator8.Size = New System.Drawing.Size(171, 6)
        '
        '關於我ToolStripMenuItem
        '
        Me.關於我ToolStripMenuItem.Name = "關於我ToolStripMenuItem"
        Me.關於我ToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.關於我ToolStripMenuItem.Text = "關於我"
        AddHandler Me.關於我ToolStripMenuItem.Click, AddressOf Me.關於我ToolStripMenuItem_Click
        '
        'offerMenuItem
        '
        Me.offerMenuItem.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.offerMenuItem.ForeColor = System.Drawing.Color.Red
        Me.offerMenuItem.Name = "offerMenuItem"
        Me.offerMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.offerMenuItem.Text = "捐助"
        AddHandler Me.offerMenuItem.Click, AddressOf Me.offerMenuItem_Click
        '
        'button_tenSecond
        '
        Me.button_tenSecond.Location = New System.Drawing.Point(273, 240)
        Me.button_tenSecond.Name = "button_tenSecond"
        Me.button_tenSecond.Size = New System.Drawing.Size(69, 32)
        Me.button_tenSecond.TabIndex = 18
        Me.button_tenSecond.Text = "現在時間加10秒"
        Me.button_tenSecond.UseVisualStyleBackColor = True
        AddHandler Me.button_tenSecond.Click, AddressOf Me.button_tenSecond_Click
        '
        'getWMPinfoTimer
        '
        Me.getWMPinfoTimer.Interval = 1000
        AddHandler Me.getWMPinfoTimer.Tick, AddressOf Me.getWMPinfoTimer_Tick
        '
        'WMPstatsLabel
        '
        Me.WMPstatsLabel.AllowDrop = True
        Me.WMPstatsLabel.AutoEllipsis = True
        Me.WMPstatsLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.WMPstatsLabel.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.WMPstatsLabel.Location = New System.Drawing.Point(94, 125)
        Me.WMPstatsLabel.Name = "WMPstatsLabel"
        Me.WMPstatsLabel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.WMPstatsLabel.Size = New System.Drawing.Size(156, 32)
        Me.WMPstatsLabel.TabIndex = 0
        Me.WMPstatsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        AddHandler Me.WMPstatsLabel.Click, AddressOf Me.WMPstatsLabel_Click
        '
        'mutePictureBox
        '
        Me.mutePictureBox.Image = Global.TimeRadio.Properties.Resources.Nmute
        Me.mutePictureBox.Location = New System.Drawing.Point(238, 143)
        Me.mutePictureBox.Name = "mutePictureBox"
        Me.mutePictureBox.Size = New System.Drawing.Size(26, 24)
        Me.mutePictureBox.TabIndex = 23
        Me.mutePictureBox.TabStop = False
        AddHandler Me.mutePictureBox.Click, AddressOf Me.mutePictureBox_Click
        '
        'openFileDialog1
        '
        Me.openFileDialog1.FileName = "openFileDialog1"
        '
        'mainFrame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(344, 173)
        Me.Controls.Add(Me.mutePictureBox)
        Me.Controls.Add(Me.extendPictureButton)
        Me.Controls.Add(Me.button_tenSecond)
        Me.Controls.Add(Me.panel2)
        Me.Controls.Add(Me.nowShow)
        Me.Controls.Add(Me.trackBarVolume)
        Me.Controls.Add(Me.recordButton)
        Me.Controls.Add(Me.menuStrip1)
        Me.Controls.Add(Me.axWindowsMediaPlayer1)
        Me.Controls.Add(Me.buttonFinalCountDown)
        Me.Controls.Add(Me.buttonStart)
        Me.Controls.Add(Me.WMPstatsLabel)
        Me.Controls.Add(Me.panel1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.menuStrip1
        Me.MaximizeBox = False
        Me.Name = "mainFrame"
        Me.Opacity = 0.9R
        AddHandler Me.Load, AddressOf Me.Form1_Load
        AddHandler Me.MouseWheel, AddressOf Me.Wheel
        AddHandler Me.SizeChanged, AddressOf Me.Form1_SizeChanged
        AddHandler Me.FormClosed, AddressOf Me.Form1_FormClosed
        AddHandler Me.MouseMove, AddressOf Me.mainFrame_MouseMove
        CType(Me.axWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trackBarVolume, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.extendPictureButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.contextMenuStrip1.ResumeLayout(False)
        Me.panel2.ResumeLayout(False)
        Me.panel2.PerformLayout()
        Me.panel1.ResumeLayout(False)
        Me.menuStrip1.ResumeLayout(False)
        Me.menuStrip1.PerformLayout()
        CType(Me.mutePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private toolTip1 As System.Windows.Forms.ToolTip
    Private notifyIcon1 As System.Windows.Forms.NotifyIcon
    Private timer1 As System.Windows.Forms.Timer
    Private contextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Private resumeWindow As System.Windows.Forms.ToolStripMenuItem
    Private songTip As System.Windows.Forms.ToolStripMenuItem
    Private toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private menuStart As System.Windows.Forms.ToolStripMenuItem
    Private menuPause As System.Windows.Forms.ToolStripMenuItem
    Private toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Private searchPlaying As System.Windows.Forms.ToolStripMenuItem
    Public axWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Private buttonStart As System.Windows.Forms.Button
    Private nowShow As System.Windows.Forms.Label
    Private label2 As System.Windows.Forms.Label
    Private textHour As System.Windows.Forms.TextBox
    Private textMin As System.Windows.Forms.TextBox
    Private textYear As System.Windows.Forms.TextBox
    Private textSec As System.Windows.Forms.TextBox
    Private textMonth As System.Windows.Forms.TextBox
    Private label3 As System.Windows.Forms.Label
    Private textDay As System.Windows.Forms.TextBox
    Private label8 As System.Windows.Forms.Label
    Private label4 As System.Windows.Forms.Label
    Private label9 As System.Windows.Forms.Label
    Private label5 As System.Windows.Forms.Label
    Private label10 As System.Windows.Forms.Label
    Private panel2 As System.Windows.Forms.Panel
    Private buttonFinalCountDown As System.Windows.Forms.Button
    Private comboBox1 As System.Windows.Forms.ComboBox
    Private panel1 As System.Windows.Forms.Panel
    Private menuStrip1 As System.Windows.Forms.MenuStrip
    Private 檔案ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private songTipVisible As System.Windows.Forms.ToolStripMenuItem
    Private 關閉ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private 說明ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private 更新資訊ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private 關於我ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private 搜尋正在播放的歌曲ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private songTip1 As System.Windows.Forms.ToolStripMenuItem
    Private button_tenSecond As System.Windows.Forms.Button
    Private toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private selectRecordFileMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private recordMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private recordButton As System.Windows.Forms.Button
    Private 使用說明ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private checkNewVerison As System.Windows.Forms.ToolStripMenuItem
    Private visitWebSite As System.Windows.Forms.ToolStripMenuItem
    Private msnShowMenu1 As System.Windows.Forms.ToolStripMenuItem
    Private msnShowMenu As System.Windows.Forms.ToolStripMenuItem
    Private toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private playMenuBtn As System.Windows.Forms.ToolStripMenuItem
    Private pauseMenuBtn As System.Windows.Forms.ToolStripMenuItem
    Private 全域快捷鍵一覽表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private whatisHotkey As System.Windows.Forms.ToolStripMenuItem
    Private openHotKey As System.Windows.Forms.ToolStripMenuItem
    Private isMinToSys As System.Windows.Forms.ToolStripMenuItem
    Private getWMPinfoTimer As System.Windows.Forms.Timer
    Private WMPstatsLabel As System.Windows.Forms.Label
    Private radioButton_open As System.Windows.Forms.RadioButton
    Private radioButton_close As System.Windows.Forms.RadioButton
    Private trackBarVolume As System.Windows.Forms.TrackBar
    Private buttonControl As System.Windows.Forms.Button
    Private 自訂ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private DefineKey As System.Windows.Forms.ToolStripMenuItem
    Private toolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Private history As System.Windows.Forms.ToolStripMenuItem
    Private 設置視窗透明度ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private seventy As System.Windows.Forms.ToolStripMenuItem
    Private eighty As System.Windows.Forms.ToolStripMenuItem
    Private ninety As System.Windows.Forms.ToolStripMenuItem
    Private ninetyFive As System.Windows.Forms.ToolStripMenuItem
    Private hundred As System.Windows.Forms.ToolStripMenuItem
    Private toolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Private selectTemplate As System.Windows.Forms.ToolStripMenuItem
    Private windowMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private balloonMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private toolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Private offerMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private mutePictureBox As System.Windows.Forms.PictureBox
    Private autoRun As System.Windows.Forms.ToolStripMenuItem
    Private addFansClub As System.Windows.Forms.ToolStripMenuItem
    Private autoPlay As System.Windows.Forms.ToolStripMenuItem
    Private menuMute As System.Windows.Forms.ToolStripMenuItem
    Private toolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private toolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Private toolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Private checkNewRadioFromWebsite As System.Windows.Forms.ToolStripMenuItem
    Private toolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Private 背景ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private changeTitleColor As System.Windows.Forms.ToolStripMenuItem
    Private changeBackColor1 As System.Windows.Forms.ToolStripMenuItem
    Private restoreTitleColor As System.Windows.Forms.ToolStripMenuItem
    Private restoreBackColor As System.Windows.Forms.ToolStripMenuItem
    Private nintyEight As System.Windows.Forms.ToolStripMenuItem
    Private addNewRadio As System.Windows.Forms.ToolStripMenuItem
    Private toolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Private entendTimeSetting As System.Windows.Forms.ToolStripMenuItem
    Private exportSettingContext As System.Windows.Forms.ToolStripMenuItem
    Private toolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Private restoreSettingContext As System.Windows.Forms.ToolStripMenuItem
    Private ImportSettingContext As System.Windows.Forms.ToolStripMenuItem
    Private openFileDialog1 As System.Windows.Forms.OpenFileDialog
    Private extendPictureButton As System.Windows.Forms.PictureBox
    Private searchLyrice As System.Windows.Forms.ToolStripMenuItem
    Private howToExportSetting As System.Windows.Forms.ToolStripMenuItem

End Class
End Namespace
