' Runs the main window of an internet radio player, shared as one instance: it takes a station
' from a combo box, points an embedded Windows Media Player control at that station's stream link,
' and shows the current song. A background thread polls a per-station parser every five seconds
' and passes new song text to the UI thread through Invoke-based helpers, which update the label,
' tray text, history and tip display. Settings and hotkey definitions are read from the registry
' during Load, before hotkeys are registered and autoplay starts, and written back when the form
' closes unless an import or reset asked for a restart. A one-second timer drives a countdown that
' opens or stops the radio at a set time.
Imports TimeRadio.WebParser
Imports System.Threading
Imports System.Timers
Imports JLib.Hotkey
Imports System.ComponentModel

Namespace TimeAndOpenBroweser
    Public Class mainFrame

        '單例傳值
        Private Shared instance As mainFrame
        ''' <summary>
        ''' Creates the window on first read and returns the same object afterwards; with the
        ''' constructor private, this property is the only way other classes reach the form.
        ''' </summary>
        Public Shared ReadOnly Property getInstance() As mainFrame
            Get
                If instance Is Nothing Then
                    instance = New mainFrame()
                End If
                Return instance
            End Get
        End Property

        ''' <summary>
        ''' Shown as the window caption and tray tooltip, and passed to toolMan.checkNewVersion both
        ''' at startup and from the menu.
        ''' </summary>
        Private programVersion As String = "TimeRadio V5.8"
        Private toolMan As WebProgram.toolManager = WebProgram.toolManager.getInstance

        ''' <summary>
        ''' nowPlayingRadio is the station actually streaming and keys the parser lookup in
        ''' goToUpdateInfo. nowSelectRadio is the combo box choice, which can differ while paused,
        ''' and it is the one saved as lastPlay.
        ''' </summary>
        Private nowPlayingRadio As String = ""
        ''' <summary>
        ''' Load and loadRegeditSetting fall back to this name through IndexOf, so it has to be an
        ''' item the combo box holds; if it is absent, IndexOf gives -1 and the selection is
        ''' cleared.
        ''' </summary>
        Private nowSelectRadio As String = "(可更新)KISSRADIO"

        '第一各為歌手，第二各為歌曲名
        Private songInfo As String() = {"", ""}
        ''' <summary>
        ''' Starts True; only the import and reset handlers clear it.
        ''' </summary>
        Private isNeedToSave As Boolean = True


        Private tf As tipForm = tipForm.getInstance

        Private Sheight As Double = Screen.PrimaryScreen.Bounds.Height
        Private Swidth As Double = Screen.PrimaryScreen.Bounds.Width

        ''' <summary>
        ''' Chooses how createTipForm announces a song: True uses the tray balloon, False the
        ''' separate tip window that tipFormTimer hides again. It is loaded from tipFormStyle and
        ''' kept in step with the two style menu items.
        ''' </summary>
        Private isBalloon As Boolean = True
        ''' <summary>
        ''' Creates the countdown timer before InitializeComponent. It is a Windows Forms timer, so
        ''' CountTimerEventProcessor runs on the UI thread once a second and may touch controls
        ''' directly; it only runs once a countdown is begun.
        ''' </summary>
        Private Sub New()
            countTimer = New System.Windows.Forms.Timer()
            AddHandler countTimer.Tick, AddressOf CountTimerEventProcessor
            countTimer.Interval = 1000
            InitializeComponent()
        End Sub


        ''' <summary>
        ''' Order matters here. The station table and combo items are filled before any IndexOf
        ''' selection. Default hotkeys are set before loadRegeditSetting so that stored ones replace
        ''' them. Hotkeys are registered and autoplay is started only after the settings are loaded,
        ''' so they use the saved keys, station and volume.
        ''' </summary>
        Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs)
            toolMan.initialHashTable()
            toolMan.setComboxVaule()

            Me.Text = programVersion
            notifyIcon1.Text = programVersion

            ' Selects the default before the saved station is known; loadRegeditSetting may
            ' replace it with lastPlay.
            comboBox1.SelectedIndex = comboBox1.Items.IndexOf("(可更新)KISSRADIO")
            notifyIcon1.ContextMenuStrip = contextMenuStrip1
            ' Pre-fills only the date fields with today; hour, minute and second keep whatever
            ' text they already hold.
            Dim nowTime As Date = Date.Now
            textYear.Text = nowTime.Year.ToString()
            textMonth.Text = nowTime.Month.ToString()
            textDay.Text = nowTime.Day.ToString()
            ' No Interval is set before Start, so Elapsed first fires after the System.Timers
            ' default of 100 ms and runs on a pool thread, which keeps the version check off the
            ' UI thread.
            checkVersionTimer = New System.Timers.Timer
            AddHandler checkVersionTimer.Elapsed, AddressOf checkVersionTimer_Elapsed


            checkVersionTimer.Start()

            '電台版本號碼
            checkRadioVersionTimer = New System.Timers.Timer
            AddHandler checkRadioVersionTimer.Elapsed, AddressOf checkRadioVersionTimer_Elapsed
            checkRadioVersionTimer.Start()

            '自動關閉顯示歌曲資訊的視窗
            tipFormTimer = New System.Timers.Timer
            ' Not started here. createTipForm starts it each time the tip window is shown and its
            ' handler stops it, so the window hides about five seconds after the latest song tip.
            AddHandler tipFormTimer.Elapsed, AddressOf tipFormTimer_Elapsed
            tipFormTimer.Interval = 5000

            ' FormClosed stops this thread through RequestStop and Abort. It is a background
            ' thread, so a restart, which closes the window without FormClosed, ends it too.
            updateInfoThread = New Thread(AddressOf goToUpdateInfo)
            updateInfoThread.IsBackground = True
            updateInfoThread.Start()

            ' Begins the player-status polling that fills WMPstatsLabel and reopens the stream
            ' when the player leaves the playing state while isPlayMode is set.
            getWMPinfoTimer.Start()

            toolMan.initialDefaultHotKeyStruct()
            loadRegeditSetting()
            ' Runs after loadRegeditSetting has handed the saved manual stations to toolMan
            ' through setManualRadioStr.
            toolMan.addAllSelManualRadio()
            ' Applies the volume that loadRegeditSetting put on the track bar, or the track bar's
            ' existing value when nothing was stored.
            axWindowsMediaPlayer1.settings.volume = trackBarVolume.Value

            ' Syncs the two tip-style menu items with the loaded isBalloon, so exactly one of them
            ' is checked.
            If isBalloon Then
                balloonMenuItem.Checked = True
                windowMenuItem.Checked = False
            Else
                balloonMenuItem.Checked = False
                windowMenuItem.Checked = True
            End If


            ' Global hotkeys are registered at start only when the saved openHotKey option is on;
            ' otherwise openHotKey_Click registers them later.
            If openHotKey.Checked Then
                RegeditHotKey()
            End If


            ' Kept last so openRadio sees the restored station selection and volume.
            If Me.autoPlay.Checked Then
                Me.openRadio()
            End If


        End Sub
        ''' <summary>
        ''' One-shot timer. Its interval is never set before Start, so the first Elapsed comes after
        ''' the System.Timers.Timer default of 100 ms. The handler then disables and disposes the
        ''' timer, so the radio-list check runs once per start. Elapsed runs on a thread-pool
        ''' thread, so the check is invoked on the UI thread, which must own the station window it
        ''' may open; the sleep holds the pool thread for another 5 seconds.
        ''' </summary>
        Private Sub checkRadioVersionTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)

            checkRadioVersionTimer.Interval = 5000
            checkRadioVersionTimer.Enabled = False
            checkRadioVersionTimer.Dispose()
            Me.Invoke(New Action(Of Boolean)(AddressOf Me.checkNewRadioSite), False)
            System.Threading.Thread.Sleep(5000)
        End Sub

        ''' <summary>
        ''' Runs on a pool thread. The timer is stopped first so it does not fire again every five
        ''' seconds, and callCloseTipForm then marshals the hide to the UI thread.
        ''' </summary>
        Private Sub tipFormTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)
            Me.tipFormTimer.Stop()
            Me.callCloseTipForm()
            System.Threading.Thread.Sleep(1000)
        End Sub
        ''' <summary>
        ''' Writes every setting under the names loadRegeditSetting reads back, so a key renamed
        ''' here must be renamed there too. Hotkey structs are stored as bytes and the manual
        ''' station list as serialized bytes, matching the ReadRegRBA, BytesToStruct and
        ''' DeserializeBinary calls on load. Any failure is rethrown, so the caller's Catch decides
        ''' what happens.
        ''' </summary>
        Private Sub saveRegeditSetting()
            Try
                toolMan.CreateReg("tipIndex", songTip.Checked)
                toolMan.CreateReg("msnIndex", msnShowMenu.Checked)
                toolMan.CreateReg("minIndex", isMinToSys.Checked)
                toolMan.CreateReg("backColor", BackColor.ToArgb())
                toolMan.CreateReg("Opacity", Opacity)
                toolMan.CreateReg("titleColor", Me.menuStrip1.BackColor.ToArgb())
                ' Saves the combo box choice, not the station last played, so a station picked
                ' while paused is the one selected at the next start.
                toolMan.CreateReg("lastPlay", nowSelectRadio)

                toolMan.CreateReg("hotKeyVolDown", toolMan.StructToBytes(toolMan.actionVolDown))
                toolMan.CreateReg("hotKeyVolUp", toolMan.StructToBytes(toolMan.actionVolUp))
                toolMan.CreateReg("hotKeyPlay", toolMan.StructToBytes(toolMan.actionPlay))
                toolMan.CreateReg("hotKeyPause", toolMan.StructToBytes(toolMan.actionPause))
                toolMan.CreateReg("hotKeyShowTip", toolMan.StructToBytes(toolMan.actionShowTip))
                toolMan.CreateReg("hotKeyMinMax", toolMan.StructToBytes(toolMan.actionMinMax))
                toolMan.CreateReg("tipFormStyle", isBalloon)
                toolMan.CreateReg("volValue", axWindowsMediaPlayer1.settings.volume)
                toolMan.CreateReg("autoRun", Me.autoRun.Checked)
                toolMan.CreateReg("autoPlay", Me.autoPlay.Checked)
                toolMan.CreateReg("openHotKey", Me.openHotKey.Checked)
                toolMan.CreateReg("manualRadio", toolMan.SerializeBinary(toolMan.getManualStr()))
                toolMan.CreateReg("radioListVersion", toolMan.radioListVersion)


            Catch ex As Exception
                Throw ex

            End Try
        End Sub
        ''' <summary>
        ''' If toolMan reports no stored settings, it copies them from the local-machine hive into
        ''' the current user's, calls deleteReg(False), initializes again and then checks once more.
        ''' All reads sit in one Try: the first value that fails to parse or convert ends loading,
        ''' earlier values stay applied, later ones keep their current values, and the message only
        ''' goes to the console.
        ''' </summary>
        Private Sub loadRegeditSetting()
            toolMan.initialReg()
            Try
                If Not toolMan.HaveReg() Then
                    toolMan.copyRegFromLocalMachineToCurrentUser()
                    toolMan.deleteReg(False)
                    toolMan.initialReg()
                End If

                If toolMan.HaveReg() Then
                    ' A flag turns on only when the stored text is exactly "True"; any other
                    ' value, or none, leaves it off. songTip1 and songTip are two menu items for
                    ' one option and are kept equal.
                    Me.songTip1.Checked = IIf((toolMan.ReadReg("tipIndex") = "True"), True, False)
                    Me.songTip.Checked = Me.songTip1.Checked

                    Me.msnShowMenu1.Checked = IIf((toolMan.ReadReg("msnIndex") = "True"), True, False)
                    Me.msnShowMenu.Checked = Me.msnShowMenu1.Checked
                    Me.isMinToSys.Checked = IIf((toolMan.ReadReg("minIndex") = "True"), True, False)
                    Me.BackColor = Color.FromArgb(Convert.ToInt32(toolMan.ReadReg("backColor")))
                    Me.menuStrip1.BackColor = Color.FromArgb(Convert.ToInt32(toolMan.ReadReg("titleColor")))
                    nowSelectRadio = toolMan.ReadReg("lastPlay")
                    Me.Opacity = Double.Parse(toolMan.ReadReg("Opacity"))
                    comboBox1.SelectedIndex = comboBox1.Items.IndexOf(nowSelectRadio)

                    ' A saved station that is no longer in the combo box gives index -1; the
                    ' default station is then selected and becomes nowSelectRadio.
                    If comboBox1.SelectedIndex = -1 Then
                        nowSelectRadio = "(可更新)KISSRADIO"
                        comboBox1.SelectedIndex = comboBox1.Items.IndexOf(nowSelectRadio)
                    End If
                    ' These overwrite the defaults set by initialDefaultHotKeyStruct, and
                    ' RegeditHotKey later builds the global hotkeys from them.
                    toolMan.actionVolDown = toolMan.BytesToStruct(toolMan.ReadRegRBA("hotKeyVolDown"))
                    toolMan.actionVolUp = toolMan.BytesToStruct(toolMan.ReadRegRBA("hotKeyVolUp"))
                    toolMan.actionPlay = toolMan.BytesToStruct(toolMan.ReadRegRBA("hotKeyPlay"))
                    toolMan.actionPause = toolMan.BytesToStruct(toolMan.ReadRegRBA("hotKeyPause"))
                    toolMan.actionShowTip = toolMan.BytesToStruct(toolMan.ReadRegRBA("hotKeyShowTip"))
                    toolMan.actionMinMax = toolMan.BytesToStruct(toolMan.ReadRegRBA("hotKeyMinMax"))
                    isBalloon = IIf(toolMan.ReadReg("tipFormStyle") = "True", True, False)

                    ' The track bar carries the saved volume; the assignment near the end of
                    ' Form1_Load passes it to the player.
                    trackBarVolume.Value = Convert.ToInt32(toolMan.ReadReg("volValue"))
                    Me.autoRun.Checked = IIf(toolMan.ReadReg("autoRun") = "True", True, False)
                    Me.autoPlay.Checked = IIf(toolMan.ReadReg("autoPlay") = "True", True, False)
                    Me.openHotKey.Checked = IIf(toolMan.ReadReg("openHotKey") = "True", True, False)
                    ' TryCast yields Nothing when the stored bytes do not deserialize to a
                    ' manualStr, and that Nothing is what setManualRadioStr then receives.
                    toolMan.setManualRadioStr(TryCast(toolMan.DeserializeBinary(toolMan.ReadRegRBA("manualRadio")), WebProgram.manualStr))
                    toolMan.radioListVersion = toolMan.ReadReg("radioListVersion")
                End If
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        End Sub

        ''' <summary>
        ''' Returns the array itself, not a copy. goToUpdateInfo replaces songInfo with a new array
        ''' on every poll and openRadio writes into it, so a caller can end up holding an array that
        ''' is later changed or no longer current.
        ''' </summary>
        Public Function getSongInfo() As String()

            Return songInfo
        End Function


        Private bp As basicParser
        ''' <summary>
        ''' Artist and title joined together, from the last song announced. openRadio sets it to
        ''' Nothing so the first song of a newly opened station always counts as new.
        ''' </summary>
        Private lastSongInfo As String
        ''' <summary>
        ''' Body of the background thread started in Form1_Load. Every five seconds, while
        ''' needUpdateInfo is set, it asks the parser stored for nowPlayingRadio for the current
        ''' artist and title. A song counts as new only when artist plus title differs from
        ''' lastSongInfo and the artist is not empty. The label, history, tray text, optional MSN
        ''' message and optional tip then follow, and controls are touched only through the call
        ''' helpers, which marshal to the UI thread.
        ''' </summary>
        Public Sub goToUpdateInfo()

            Do While (Not _shouldStop)
                If needUpdateInfo Then

                    ' The parser is looked up by station name on each pass, so a station switch
                    ' through openRadio is picked up on the next poll without restarting the
                    ' thread.
                    bp = toolMan.parserInstance.Item(nowPlayingRadio)

                    songInfo = bp.updateInfo()

                    ' Example: {"A","B"} after {"A","C"} is new, because "AB" differs from "AC".
                    ' Because the two parts are compared joined, {"AB",""} and {"A","B"} count as
                    ' the same song.
                    If songInfo(0) + songInfo(1) <> lastSongInfo AndAlso songInfo(0) <> "" Then
                        lastSongInfo = songInfo(0) + songInfo(1)

                        Me.callsetNowShow()

                        ' The "-" is added only when a title exists, so {"A","B"} gives "A-B" and
                        ' {"A",""} gives "A"; setNowShow uses " - " with spaces for the label
                        ' instead.
                        Dim fulName As String = ""
                        If songInfo(1) <> "" Then
                            fulName = songInfo(0) + "-" + songInfo(1)

                        Else
                            fulName = songInfo(0) + songInfo(1)

                        End If
                        toolMan.setHistoryPlay(fulName)
                        Me.setNotifyIconText(fulName)

                        If Me.msnShowMenu.Checked Then
                            toolMan.SendMSNMessage(True, "Music", "TimeRadio: " + fulName + vbNullString)

                        End If

                        ' No tip is shown while the parser reports the text "連接中" as the artist.
                        If Me.songTip.Checked AndAlso songInfo(0) <> "連接中" Then
                            callCreateTipForm()

                        End If

                    End If
                End If
                ' The sleep also runs while needUpdateInfo is False, so a stop request or a switch
                ' to polling takes effect within about five seconds.
                System.Threading.Thread.Sleep(5000)
            Loop

        End Sub
        Private _shouldStop As Boolean 'Flag semaphore to indicate if the thread should exit.
        ''' <summary>
        ''' Only sets the flag. The loop sees it at its next check, after the current sleep, which
        ''' is why Form1_FormClosed also aborts the thread.
        ''' </summary>
        Public Sub RequestStop()
            _shouldStop = True

        End Sub

        ''' <summary>
        ''' Same one-shot pattern as checkRadioVersionTimer_Elapsed: the timer is disabled and
        ''' disposed so the check runs once per start. Here, though, toolMan.checkNewVersion runs
        ''' directly on the pool thread, not through Invoke.
        ''' </summary>
        Private Sub checkVersionTimer_Elapsed(ByVal sender As Object, ByVal e As System.Timers.ElapsedEventArgs)

            checkVersionTimer.Interval = 5000
            checkVersionTimer.Enabled = False
            checkVersionTimer.Dispose()
            toolMan.checkNewVersion(programVersion)
            System.Threading.Thread.Sleep(5000)
        End Sub

        ''' <summary>
        ''' Held as fields so unRegeditHotKey can unregister the same objects; they stay Nothing
        ''' until RegeditHotKey first runs.
        ''' </summary>
        Public key_volDown As GlobalHotkey
        Public key_volUp As GlobalHotkey
        Public key_play As GlobalHotkey
        Public Key_pause As GlobalHotkey
        Public key_showTip As GlobalHotkey
        Public key_minOrmax As GlobalHotkey

        ''' <summary>
        ''' Builds the six global hotkeys from the key, Ctrl and Alt values in toolMan's action
        ''' structs, registers each with this form, then attaches the handlers. Changing a key in
        ''' toolMan has no effect on hotkeys already registered until they are unregistered and this
        ''' runs again.
        ''' </summary>
        Public Sub RegeditHotKey()
            key_volDown = New GlobalHotkey(toolMan.actionVolDown.key, False, toolMan.actionVolDown.Ctrl, toolMan.actionVolDown.Alt, False)
            key_volUp = New GlobalHotkey(toolMan.actionVolUp.key, False, toolMan.actionVolUp.Ctrl, toolMan.actionVolUp.Alt, False)
            key_play = New GlobalHotkey(toolMan.actionPlay.key, False, toolMan.actionPlay.Ctrl, toolMan.actionPlay.Alt, False)
            Key_pause = New GlobalHotkey(toolMan.actionPause.key, False, toolMan.actionPause.Ctrl, toolMan.actionPause.Alt, False)
            key_showTip = New GlobalHotkey(toolMan.actionShowTip.key, False, toolMan.actionShowTip.Ctrl, toolMan.actionShowTip.Alt, False)
            key_minOrmax = New GlobalHotkey(toolMan.actionMinMax.key, False, toolMan.actionMinMax.Ctrl, toolMan.actionMinMax.Alt, False)

            key_volDown.Register(Me)
            key_volUp.Register(Me)
            key_play.Register(Me)
            Key_pause.Register(Me)
            key_showTip.Register(Me)
            key_minOrmax.Register(Me)

            AddHandler key_volDown.Pressed, AddressOf key_volDown_Pressed
            AddHandler key_volUp.Pressed, AddressOf key_volUp_Pressed
            AddHandler key_play.Pressed, AddressOf key_play_Pressed
            AddHandler Key_pause.Pressed, AddressOf Key_pause_Pressed
            AddHandler key_showTip.Pressed, AddressOf key_showTip_Pressed
            AddHandler key_minOrmax.Pressed, AddressOf key_minOrmax_Pressed
        End Sub

        ''' <summary>
        ''' The empty Catch ignores any failure, including the case where RegeditHotKey never ran
        ''' and the fields are still Nothing; a failure skips the remaining Unregister calls that
        ''' follow it.
        ''' </summary>
        Public Sub unRegeditHotKey()
            Try
                key_volUp.Unregister()
                key_volDown.Unregister()
                key_play.Unregister()
                Key_pause.Unregister()
                key_showTip.Unregister()
                key_minOrmax.Unregister()

            Catch
            End Try

        End Sub

        ''' <summary>
        ''' A visible tray icon means the window is hidden in the tray, so either that or a
        ''' minimized window leads to a restore. Otherwise the window goes to the tray when
        ''' isMinToSys is checked, or is just minimized when it is not.
        ''' </summary>
        Private Sub key_minOrmax_Pressed(ByVal sender As Object, ByVal e As HandledEventArgs)
            If notifyIcon1.Visible OrElse WindowState = FormWindowState.Minimized Then
                Me.Show()
                notifyIcon1.Visible = False
                WindowState = FormWindowState.Normal
            Else
                If isMinToSys.Checked Then
                    Me.Hide()
                    notifyIcon1.Visible = True
                    showBallonMsg("我在這裡!", 1)


                Else
                    WindowState = FormWindowState.Minimized

                End If
            End If

        End Sub

        Private Sub key_showTip_Pressed(ByVal sender As Object, ByVal e As HandledEventArgs)
            Me.callCreateTipForm()

        End Sub

        ''' <summary>
        ''' Toggles between pauseRadio and openRadio according to isPlayMode, the same switch that
        ''' buttonRecv_Click and buttonControl_Click use.
        ''' </summary>
        Private Sub Key_pause_Pressed(ByVal sender As Object, ByVal e As HandledEventArgs)
            If isPlayMode Then
                pauseRadio()
            Else
                openRadio()
            End If
        End Sub

        ''' <summary>
        ''' Toggles mute, not playback. Unmuting shows the restored volume, and muting shows the
        ''' mute text.
        ''' </summary>
        Private Sub key_play_Pressed(ByVal sender As Object, ByVal e As HandledEventArgs)
            If muteMode Then
                Me.setNowIsNMute()
                showBallonMsg("目前音量: " + axWindowsMediaPlayer1.settings.volume.ToString(), 1)
            Else
                Me.setNowIsMute()
                showBallonMsg("靜音", 1)
            End If
        End Sub

        ''' <summary>
        ''' Steps the player volume down by 3, then copies the player's own value back to the track
        ''' bar so both agree, and leaves mute mode. From volume 50, one press gives 47.
        ''' </summary>
        Private Sub key_volDown_Pressed(ByVal sender As Object, ByVal e As HandledEventArgs)
            axWindowsMediaPlayer1.settings.volume -= 3
            trackBarVolume.Value = axWindowsMediaPlayer1.settings.volume
            showBallonMsg("目前音量: " + trackBarVolume.Value.ToString(), 1)
            Me.setNowIsNMute()
        End Sub

        ''' <summary>
        ''' Mirror of key_volDown_Pressed with +3: from volume 50, one press gives 53.
        ''' </summary>
        Private Sub key_volUp_Pressed(ByVal sender As Object, ByVal e As HandledEventArgs)
            axWindowsMediaPlayer1.settings.volume += 3
            trackBarVolume.Value = axWindowsMediaPlayer1.settings.volume
            showBallonMsg("目前音量: " + trackBarVolume.Value.ToString(), 1)
            Me.setNowIsNMute()

        End Sub


        ''' <summary>
        ''' Muting only zeroes the player volume and leaves the track bar alone, so unmuting
        ''' restores the level from the track bar. The muteMode guard makes repeated calls do
        ''' nothing, which lets every volume handler call this freely.
        ''' </summary>
        Private Sub setNowIsNMute()
            If muteMode Then
                axWindowsMediaPlayer1.settings.volume = trackBarVolume.Value
                mutePictureBox.Image = TimeRadio.Properties.Resources.Nmute
                menuMute.Checked = False
                muteMode = False
            End If
        End Sub

        ''' <summary>
        ''' Does nothing when already muted; the volume, menu check, picture and muteMode change
        ''' together.
        ''' </summary>
        Private Sub setNowIsMute()
            If Not muteMode Then
                axWindowsMediaPlayer1.settings.volume = 0
                mutePictureBox.Image = TimeRadio.Properties.Resources.mute
                menuMute.Checked = True
                muteMode = True
            End If
        End Sub

        ''' <summary>
        ''' Text over 60 characters is cut to its first 58: a 61-character song name shows 58
        ''' characters, while one of exactly 60 is kept whole.
        ''' </summary>
        Private Sub setNotifyIconText(ByVal str As String)
            If str.Length > 60 Then
                notifyIcon1.Text = str.Substring(0, 58)
            Else
                notifyIcon1.Text = str

            End If
        End Sub


        ''' <summary>
        ''' The button's own text holds the countdown state: "開始倒數" starts a countdown and "停止"
        ''' cancels it. All six fields must parse as integers and form a valid date, or
        ''' Integer.Parse or the Date constructor throws. A time not later than now is refused with
        ''' a message and nothing changes. Otherwise the one-second timer starts and buttonStart
        ''' stays disabled until the countdown ends or is stopped. When the countdown is set to open
        ''' the radio, the player is stopped now so the countdown can start it at the end.
        ''' </summary>
        Private Sub buttonFinalCountDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            If buttonFinalCountDown.Text = "開始倒數" Then

                Dim setYear As Integer = Integer.Parse(textYear.Text)
                Dim setMonth As Integer = Integer.Parse(textMonth.Text)
                Dim setDay As Integer = Integer.Parse(textDay.Text)
                Dim setHour As Integer = Integer.Parse(textHour.Text)
                Dim setMin As Integer = Integer.Parse(textMin.Text)
                Dim setSec As Integer = Integer.Parse(textSec.Text)

                Dim nowTime As Date = Date.Now

                EndTime = New Date(setYear, setMonth, setDay, setHour, setMin, setSec)

                ' CompareTo returns -1 only when now is earlier than EndTime; an equal or past
                ' time goes to the message.
                If nowTime.CompareTo(EndTime) = -1 Then

                    countTimer.Start()
                    buttonFinalCountDown.Text = "停止"
                Else
                    MessageBox.Show("輸入的時間已經過囉!", "貼心提醒", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return

                End If

                buttonStart.Enabled = False

                If radioButton_open.Checked Then

                    axWindowsMediaPlayer1.Ctlcontrols.stop()

                End If
            ElseIf buttonFinalCountDown.Text = "停止" Then
                buttonFinalCountDown.Text = "開始倒數"
                buttonStart.Enabled = True
                countTimer.Stop()
            End If

        End Sub


        ''' <summary>
        ''' True from openRadio until pauseRadio; the play/pause toggles and the player-state timer
        ''' all branch on it.
        ''' </summary>
        Private isPlayMode As Boolean
        Private countTimer As System.Windows.Forms.Timer
        Private checkVersionTimer As System.Timers.Timer
        Private checkRadioVersionTimer As System.Timers.Timer
        Private tipFormTimer As System.Timers.Timer
        Private updateInfoThread As Thread

        ''' <summary>
        ''' Set by buttonFinalCountDown_Click and read on every countdown tick.
        ''' </summary>
        Private EndTime As System.DateTime
        ''' <summary>
        ''' The last stream link openRadio found; when a lookup gives Nothing, the previous link is
        ''' played again.
        ''' </summary>
        Private textUrl As String

        ''' <summary>
        ''' The time argument is passed straight to ShowBalloonTip as its timeout in milliseconds;
        ''' every caller here passes 1.
        ''' </summary>
        Private Sub showBallonMsg(ByVal str As String, ByVal time As Integer)
            notifyIcon1.BalloonTipText = str
            notifyIcon1.ShowBalloonTip(time)
            ' Mono's balloon window takes the focus, and with it the keys and the mouse wheel.
            Me.Focus()


        End Sub


        ''' <summary>
        ''' Starts or restarts the station chosen in the combo box, so a selected item is required
        ''' for SelectedItem.ToString. It records the station as both selected and playing, tells
        ''' toolMan, looks up its link, sets the play-mode controls and clears lastSongInfo. When
        ''' toolMan says the station has song updates, the worker thread takes over the label;
        ''' otherwise songInfo becomes the station name with an empty title. Setting the player URL
        ''' last starts the stream.
        ''' </summary>
        Private Sub openRadio()

            showBallonMsg("開始播放", 1)

            nowSelectRadio = comboBox1.SelectedItem.ToString()
            nowPlayingRadio = nowSelectRadio
            toolMan.setNowPlayingRadio(nowPlayingRadio)

            If getRadioMMS(nowSelectRadio) IsNot Nothing Then
                textUrl = getRadioMMS(nowSelectRadio)

            End If

            buttonStart.ForeColor = Color.Red
            isPlayMode = True
            buttonControl.Image = TimeRadio.Properties.Resources.pause
            menuStart.Checked = True
            menuPause.Checked = False
            lastSongInfo = Nothing

            ' Written here on the UI thread and read by goToUpdateInfo, which begins polling this
            ' station on its next pass.
            needUpdateInfo = toolMan.checkIsNeedUpdate(nowPlayingRadio)

            If needUpdateInfo Then
                nowShow.Text = "擷取歌曲資訊中"

            Else
                nowShow.Text = "播放中"
                Dim fullname As String = "Now On TimeRadio : " + nowPlayingRadio

                songInfo(0) = nowPlayingRadio
                songInfo(1) = ""

                toolMan.setHistoryPlay(nowPlayingRadio)
                setNotifyIconText(fullname)
                If Me.msnShowMenu.Checked Then
                    toolMan.SendMSNMessage(True, "Music", fullname + vbNullString)

                End If
            End If

            axWindowsMediaPlayer1.URL = textUrl

        End Sub
        ''' <summary>
        ''' Clearing needUpdateInfo first stops the worker from polling while stopped. The player is
        ''' stopped rather than paused, so resuming goes through openRadio, which sets the URL
        ''' again.
        ''' </summary>
        Private Sub pauseRadio()
            showBallonMsg("暫停播放", 1)

            needUpdateInfo = False
            buttonStart.ForeColor = Color.Blue
            nowShow.Text = "暫停中..."
            isPlayMode = False
            buttonControl.Image = TimeRadio.Properties.Resources.play
            axWindowsMediaPlayer1.Ctlcontrols.stop()

            menuPause.Checked = True
            menuStart.Checked = False
        End Sub
        Private Sub StopCount()
            countTimer.Stop()
        End Sub

        ''' <summary>
        ''' Runs every second during a countdown and writes the remaining time to the label. When
        ''' that time reads zero, it opens or pauses the radio according to the radio buttons, stops
        ''' the timer and resets the button text so the next click starts a new countdown.
        ''' </summary>
        Private Sub CountTimerEventProcessor(ByVal myObject As [Object], ByVal myEventArgs As EventArgs)

            Dim nowTime As Date = Date.Now
            Dim str1 As String = DateDiff(nowTime, EndTime)
            Dim str As String = ""
            If radioButton_open.Checked Then
                str = "開啟"

            Else
                str = "關閉"

            End If

            nowShow.Text = "還有" + str1 + "自動" & str & "電台"

            ' The match is on the formatted text. With EndTime at 10:00:05, the tick at 10:00:05.3
            ' gives a 0.3 s difference whose whole parts are all 0, so the text matches and the
            ' countdown ends.
            If (str1 = "0天0時0分0秒") Then
                buttonStart.Enabled = True
                If radioButton_open.Checked Then
                    openRadio()
                Else
                    pauseRadio()
                End If
                StopCount()
                buttonFinalCountDown.Text = "開始倒數"

            End If


        End Sub

        ''' <summary>
        ''' Takes the absolute difference through Duration, so argument order does not matter, and
        ''' formats days, hours, minutes and seconds with fractions dropped. For 10:00:00 against
        ''' 11:02:05 on the same day it returns "0天1時2分5秒". This private function hides
        ''' Microsoft.VisualBasic.DateDiff within the class.
        ''' </summary>
        Private Function DateDiff(ByVal time1 As Date, ByVal time2 As Date) As String
            Dim strTime As String = Nothing
            Dim t1 As New TimeSpan(time1.Ticks)
            Dim t2 As New TimeSpan(time2.Ticks)
            Dim t3 As TimeSpan = t1.Subtract(t2)
            Dim d3 As TimeSpan = t3.Duration()
            strTime = d3.Days.ToString() & "天" & d3.Hours.ToString() _
            & "時" & d3.Minutes.ToString() & "分" & d3.Seconds.ToString() & "秒"
            Return strTime

        End Function

        Private Sub buttonRecv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If isPlayMode Then
                pauseRadio()

            Else
                openRadio()

            End If

        End Sub

        Private Sub nowShow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        End Sub

        Public Sub setLabelText(ByVal s As String)
            nowShow.Text = s
        End Sub

        ''' <summary>
        ''' Public so other classes can add stations to the list; delCombolBox removes one, and
        ''' Items.Remove does nothing when the name is absent.
        ''' </summary>
        Public Sub setCombolBox(ByVal s As String)
            Me.comboBox1.Items.Add(s)

        End Sub

        Public Sub delCombolBox(ByVal s As String)
            Me.comboBox1.Items.Remove(s)

        End Sub

        ''' <summary>
        ''' While paused, this only remembers the choice for the next play and for saving. While
        ''' playing, it switches the stream at once through openRadio.
        ''' </summary>
        Private Sub comboBox1_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs)


            nowSelectRadio = comboBox1.SelectedItem.ToString()

            If isPlayMode Then
                Me.openRadio()

            End If


        End Sub


        ''' <summary>
        ''' Looks the station name up in toolMan's radio table and trims the stored link. A name not
        ''' in the table returns Nothing from the Hashtable indexer, so ToString throws a
        ''' NullReferenceException.
        ''' </summary>
        Private Function getRadioMMS(ByVal s As String) As String

            Dim radioList As Hashtable
            radioList = toolMan.getRadioList()

            Return radioList(s).ToString().Trim()

        End Function


        ''' <summary>
        ''' Restores from the tray. The icon is hidden whenever the window is shown, so its Visible
        ''' flag tells other handlers which state the window is in.
        ''' </summary>
        Private Sub notifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)

            Me.Show()
            notifyIcon1.Visible = False

            WindowState = System.Windows.Forms.FormWindowState.Normal

        End Sub

        Private Sub Form1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            ' Showing the window from the tray raises this while it still reads as minimized; it
            ' is already in the tray then, and must not be hidden again.
            If WindowState = FormWindowState.Minimized AndAlso Me.isMinToSys.Checked AndAlso Not notifyIcon1.Visible Then
                Me.Hide()
                Me.notifyIcon1.Visible = True


            End If

        End Sub

        Private Sub resumeWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.Show()
            Me.notifyIcon1.Visible = False
            WindowState = System.Windows.Forms.FormWindowState.Normal

        End Sub

        ''' <summary>
        ''' Flips the option and copies it to songTip1, so both menu items show the same state;
        ''' 提示歌曲資訊ToolStripMenuItem_Click does the same.
        ''' </summary>
        Private Sub songTip_Click(ByVal sender As Object, ByVal e As System.EventArgs)

            If songTip.Checked Then
                songTip.Checked = False

            Else

                songTip.Checked = True

            End If
            Me.songTip1.Checked = songTip.Checked
        End Sub

        ''' <summary>
        ''' Fills all six fields with the time ten seconds from now, so a countdown can be started
        ''' right away. AddSeconds carries into the date: 23:59:55 on the 31st becomes 00:00:05 on
        ''' the next day.
        ''' </summary>
        Private Sub button_tenSecond_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim nowTime As Date = Date.Now

            nowTime = nowTime.AddSeconds(10)

            textYear.Text = nowTime.Year.ToString()
            textMonth.Text = nowTime.Month.ToString()
            textDay.Text = nowTime.Day.ToString()
            textHour.Text = nowTime.Hour.ToString()
            textMin.Text = nowTime.Minute.ToString()
            textSec.Text = nowTime.Second.ToString()
        End Sub

        Private Sub notifyIcon1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        End Sub

        Private Sub menuStart_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            openRadio()
        End Sub

        Private Sub menuPause_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            pauseRadio()
        End Sub

        ''' <summary>
        ''' Closing runs Form1_FormClosed, which stops the worker thread and saves settings.
        ''' </summary>
        Private Sub menuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs)
            Me.Close()
        End Sub

        Private Sub searchPlaying_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            toolMan.searchNowPlaying(songInfo)


        End Sub


        Private Sub nowShow_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            nowShow.ForeColor = Color.Blue

        End Sub

        Private Sub nowShow_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs)
            nowShow.ForeColor = Color.Black

        End Sub

        Private Sub comboBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
            ' Enter plays. Esc minimizes, and Form1_SizeChanged may then hide the window to
            ' the tray.
            If e.KeyChar = CChar(ChrW(Keys.Return)) Then
                openRadio()
            ElseIf e.KeyChar = CChar(ChrW(Keys.Escape)) Then
                WindowState = FormWindowState.Minimized

            End If

        End Sub

        Private Sub 關閉ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.Close()
        End Sub

        Private Sub 搜尋正在播放的歌曲ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            toolMan.searchNowPlaying(songInfo)


        End Sub

        Private Sub 提示歌曲資訊ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            If songTip.Checked Then
                songTip.Checked = False

            Else

                songTip.Checked = True

            End If

            Me.songTip1.Checked = songTip.Checked

        End Sub

        Private Sub 播放ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            openRadio()
        End Sub

        Private Sub 暫停ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            pauseRadio()

        End Sub

        ''' <summary>
        ''' Joins the notes in list order into one string. Only entries ending in vbLf start a new
        ''' line, so an entry without one runs straight into the next.
        ''' </summary>
        Private Sub 更新資訊ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            Dim infoList As New List(Of String)
            infoList.Add("v5.8 修正KissRadio無法正確取得歌名的問題V2")
            infoList.Add("v5.7 修正KissRadio無法正確取得歌名的問題;修正有時候會自動撥放的問題")
            infoList.Add("v5.6 修改圖示;新增自動與手動新增電台;新增設定檔匯出與匯入設定功能;改善ICRT parser效能;修改PayPal贊助連結;新增快捷鍵訊息提示;修正電台名稱資訊")

            infoList.Add("修正當沒有取得歌曲資訊時，顯示歌名會crash的問題;記錄自訂快捷鍵設定" & vbLf)
            infoList.Add("v5.5 解決存入註冊檔錯誤的問題;增加電台頻道;增加右鍵靜音;開啟自動播放功能;修正ICRT，愛樂頗析播放歌名方式;新增下載進度視窗" & vbLf)
            infoList.Add("v5.4 結合播放/暫停全域快捷鍵;增加靜音功能及快捷建;新增tsfJazz電台;開機自動啟動選擇;記錄播放音量;修復偵錯例外BUG" & vbLf)

            infoList.Add("v5.3 增加自定快捷鍵;快捷控制音量;增加自行控制背景透明度;提示視窗可供選擇(有標題的視窗，氣泡式提示);")
            infoList.Add("增加國外電台(BBC);紀錄之前撥放過的歌曲;新增網路銀河電台並整合進歌曲顯示功能" & vbLf)
            infoList.Add("v5.2 增加功能-改變背景色,標題色;修復歌曲暫停後，但歌曲卻還在更新的問題;紀錄關閉時電台" & vbLf)
            infoList.Add("v5.1 修復搜尋目前撥放的歌曲功能" & vbLf)
            infoList.Add("V5   改變介面;修復之前版本畫面有時候會停住的問題等" & vbLf)

            infoList.Add("v3.8 增加選擇是否縮小到系統列的選項;修復電台自動開啟功能" & vbLf)
            infoList.Add("v3.7 提供台北愛樂電台更新;修正取消歌曲提示功能時，歌曲資訊就不更新的問題;增加電台資訊;增加上全域快捷鍵;增快開啟速度" & vbLf)

            infoList.Add("v3.6 緊急修復當歌曲長度太常會crash的問題" & vbLf)

            infoList.Add("v3.5 支援64bit作業系統顯示Msn歌曲;降低所吃資源;修改radio順序編排;取消提示歌曲視窗focus" & vbLf)
            infoList.Add("v3.4 增加支援msn即時顯示歌曲;HITFM增加地區連結;主畫面按下Esc可縮小視窗;改變換曲方式" & vbLf)

            infoList.Add("v3.3 增加PTTradio;稍微改變外觀風格" & vbLf)

            infoList.Add("v3.2 檢查是否有新版功能;使用預設瀏覽器進行搜尋功能;修復播放歌曲時改變頻道可能會無法更新歌曲的問題" & vbLf)

            infoList.Add("v3.1 修復功能選單上控制顯示歌曲按鈕失效;密技採地雷" & vbLf)

            infoList.Add("v3.0 增加ICRT提示歌曲功能;增加title bar;滾輪控制音量，修改圖示" & vbLf)

            infoList.Add("v2.7 增加蘋果線上;好事989;增快捷鍵使用;取消右上的時間顯示功能" & vbLf)

            infoList.Add("v2.6 增加搜尋正在播放的歌曲，也可藉由點取歌曲名搜尋(此功能僅限於kissRadio)" & vbLf)
            infoList.Add("v2.5 修正kissRadio去擷取歌曲資訊延遲問題;修正有時候會出現例外錯誤" & vbLf)
            infoList.Add("v2.4 修改電台mms連結，增加台北之音" & vbLf)

            Dim str As String = ""
            For Each s As String In infoList
                str += s
            Next
            MessageBox.Show(str, "更新資訊")

        End Sub

        Private Sub 關於我ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim about As New TimeRadio.aboutMe()
            about.Show()
        End Sub

        Private isRecording As Boolean

        Private Sub recordButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If Not isRecording Then

            Else

            End If

        End Sub
        Dim sf As SaveFileDialog
        Dim recordSavePath As String
        ''' <summary>
        ''' The dialog is created on first use and then reused, so it opens with the last chosen
        ''' name; Cancel leaves recordSavePath unchanged.
        ''' </summary>
        Private Sub 選擇錄音文件存放目錄ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If sf Is Nothing Then
                sf = New SaveFileDialog()

            End If
            Dim dr As DialogResult = sf.ShowDialog(Me)
            If dr = System.Windows.Forms.DialogResult.Cancel Then
                Return
            End If
            recordSavePath = sf.FileName


        End Sub
        ''' <summary>
        ''' Uses integer division by 100: one notch with Delta 120 raises the volume by 1, a notch
        ''' of -120 lowers it by 1, and any delta from -99 to 99 changes nothing.
        ''' </summary>
        Private Sub Wheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

            axWindowsMediaPlayer1.settings.volume += e.Delta \ 100
            trackBarVolume.Value = axWindowsMediaPlayer1.settings.volume

        End Sub

        Private Sub 使用說明ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            toolMan.visitWebSite()
        End Sub

        Private count As Integer
        ''' <summary>
        ''' Counts clicks. The tenth shows a message and launches winmine.exe, and the count then
        ''' starts over.
        ''' </summary>
        Private Sub pictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            count += 1
            If count = 10 Then
                MessageBox.Show("開啟測試中功能")
                System.Diagnostics.Process.Start("winmine.exe")
                count = 0
            End If

        End Sub

        Private Sub visitWebSite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            toolMan.visitWebSite()
        End Sub

        ''' <summary>
        ''' The up-to-date message appears only when checkNewVersion returns True.
        ''' </summary>
        Private Sub checkNewVerison_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If toolMan.checkNewVersion(programVersion) Then
                MessageBox.Show("目前已經是最新版的囉!!!", "第一名~第一名~第一名~", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        End Sub

        ''' <summary>
        ''' Flips the MSN display option and mirrors it to msnShowMenu1. When the option is turned
        ''' off, it sends SendMSNMessage with False, as Form1_FormClosed does. msnShowMenu1_Click
        ''' does the same, so either menu leaves both items equal.
        ''' </summary>
        Private Sub msnShowMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If msnShowMenu.Checked Then
                msnShowMenu.Checked = False


            Else
                msnShowMenu.Checked = True

            End If
            msnShowMenu1.Checked = msnShowMenu.Checked

            If Not msnShowMenu.Checked Then

                toolMan.SendMSNMessage(False, "Music", "TimeRadio!!" + vbNullString)

            End If

        End Sub

        ''' <summary>
        ''' The stop flag is set before Abort so the worker cannot start another pass. isNeedToSave
        ''' is False after an import or a reset, so the restart does not overwrite the new registry
        ''' values with this window's state. The tray icon is taken away first, so closing from the
        ''' tray leaves no icon behind (Mono's shutdown hangs on one).
        ''' </summary>
        Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs)
            Me.RequestStop()
            updateInfoThread.Abort()
            tipFormTimer.Dispose()
            notifyIcon1.Visible = False
            toolMan.SendMSNMessage(False, "Music", "TimeRadio!!" + vbNullString)
            If isNeedToSave Then
                Try
                    saveRegeditSetting()
                Catch

                    ' A failed save is followed by deleteReg(True), the same call the reset menu
                    ' makes first.
                    toolMan.deleteReg(True)
                End Try
            End If

        End Sub

        Private Sub msnShowMenu1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If msnShowMenu.Checked Then
                msnShowMenu.Checked = False


            Else
                msnShowMenu.Checked = True

            End If
            msnShowMenu1.Checked = msnShowMenu.Checked

            If Not msnShowMenu.Checked Then

                toolMan.SendMSNMessage(False, "Music", "TimeRadio!!" + vbNullString)

            End If

        End Sub

        Private Sub playMenuBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.openRadio()
        End Sub

        Private Sub pauseMenuBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            pauseRadio()
        End Sub

        Private Sub whatisHotkey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim infoList As New List(Of String)
            infoList.Add("全域快捷鍵代表您可以在Window的任何地方(不用在TimeRadio的畫面下)按下指定的鍵盤組合就可以操作TimeRadio。")
            infoList.Add("所以，您當然可以在玩全螢幕的遊戲的時候，使用快捷鍵，輕鬆操作TimeRadio" & vbLf)
            infoList.Add("全域快捷鍵預設值為:" & vbLf)

            infoList.Add("CTRL  + F7  音量變小" & vbLf)
            infoList.Add("CTRL  + F8  音量變大" & vbLf)
            infoList.Add("CTRL  + F9  靜音控制" & vbLf)
            infoList.Add("CTRL  + F10 播放/暫停" & vbLf)
            infoList.Add("CTRL  + F11 顯示目前播放歌曲" & vbLf)
            infoList.Add("CTRL  + F12 縮小/恢復視窗" & vbLf)

            Dim str As String = ""
            For Each s As String In infoList
                str += s
            Next
            MessageBox.Show(str, "貼心提醒", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Sub

        ''' <summary>
        ''' Keeps registration in step with the check mark. Unchecking unregisters all six hotkeys,
        ''' and checking builds and registers them again from toolMan's current structs.
        ''' </summary>
        Private Sub openHotKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            If openHotKey.Checked Then
                openHotKey.Checked = False
                unRegeditHotKey()
            Else
                openHotKey.Checked = True
                Me.RegeditHotKey()

            End If
        End Sub

        ''' <summary>
        ''' Only changes the check mark; it neither registers nor unregisters hotkeys.
        ''' </summary>
        Public Sub setMenuRegHotKey(ByVal sel As Boolean)
            openHotKey.Checked = sel

        End Sub

        Private Sub isMinToSys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If isMinToSys.Checked Then
                isMinToSys.Checked = False

            Else
                isMinToSys.Checked = True

            End If
        End Sub
        ''' <summary>
        ''' Set by openRadio from toolMan.checkIsNeedUpdate and cleared by pauseRadio, both on the
        ''' UI thread; goToUpdateInfo reads it from its own thread.
        ''' </summary>
        Private needUpdateInfo As Boolean

        ''' <summary>
        ''' Turns off start-with-Windows, both in the menu item and through toolMan.SetAutoRun,
        ''' before showing the download window with the given string array.
        ''' </summary>
        Public Sub createUpdateNewVersionForm(ByVal s As String())
            Me.autoRun.Checked = False
            toolMan.SetAutoRun(False)
            Dim df As TimeRadio.downloadNewVersionForm = New TimeRadio.downloadNewVersionForm(s)

            df.Show()

        End Sub

        Public Function isInvokeRequired() As Boolean
            Return Me.InvokeRequired

        End Function

        Private extendMode As Boolean
        Private Delegate Sub refreshCallBack()
        ''' <summary>
        ''' Hides rather than closes, so createTipForm can show the same tip window again.
        ''' </summary>
        Public Sub closeTipForm()
            tf.Visible = False
        End Sub


        ''' <summary>
        ''' Callable from any thread. From a pool thread it blocks on Invoke until the UI thread has
        ''' hidden the window; on the UI thread it hides the window directly.
        ''' </summary>
        Protected Sub callCloseTipForm()
            If (isInvokeRequired() = True) Then
                Dim d As New refreshCallBack(AddressOf Me.closeTipForm)
                Me.Invoke(d, New Object() {})
                Return
            Else
                Me.closeTipForm()
                Return

            End If
        End Sub
        ''' <summary>
        ''' Must run on the UI thread, which callCreateTipForm ensures. Balloon mode builds the text
        ''' the same way goToUpdateInfo builds fulName and shows nothing when it is empty. Window
        ''' mode passes the whole songInfo array to the tip window and starts tipFormTimer, whose
        ''' handler hides the window again.
        ''' </summary>
        Public Sub createTipForm()
            If Me.isBalloon Then
                '顯示提示視窗
                If songInfo(1) = "" Then
                    notifyIcon1.BalloonTipText = songInfo(0)

                Else
                    notifyIcon1.BalloonTipText = songInfo(0) + "-" + songInfo(1)

                End If

                If notifyIcon1.BalloonTipText <> "" Then
                    notifyIcon1.ShowBalloonTip(5)
                End If
            Else

                tf.setTipFormText(songInfo)
                tf.Visible = True
                tf.Show()
                tipFormTimer.Start()

            End If
        End Sub
        ''' <summary>
        ''' Invokes itself rather than createTipForm. The re-entered call runs on the UI thread,
        ''' where InvokeRequired is False, and takes the direct branch; callsetNowShow uses the same
        ''' pattern.
        ''' </summary>
        Protected Sub callCreateTipForm()
            If (isInvokeRequired() = True) Then
                Dim d As New refreshCallBack(AddressOf Me.callCreateTipForm)
                Me.Invoke(d, New Object() {})
                Return
            Else
                Me.createTipForm()
                Return

            End If

        End Sub

        ''' <summary>
        ''' Joins with " - " when a title exists, so {"A","B"} shows "A - B" and {"A",""} shows just
        ''' "A".
        ''' </summary>
        Public Sub setNowShow()
            If songInfo(1) = "" Then
                nowShow.Text = songInfo(0)
            Else
                nowShow.Text = songInfo(0) + " - " + songInfo(1)

            End If
        End Sub
        Protected Sub callsetNowShow()
            If (isInvokeRequired() = True) Then
                Dim d As New refreshCallBack(AddressOf Me.callsetNowShow)
                Me.Invoke(d, New Object() {})
                Return
            Else
                Me.setNowShow()
                Return

            End If

        End Sub


        ''' <summary>
        ''' Maps the player state to status text: the play position while playing, buffering
        ''' progress as a percentage, and fixed texts for stopped, transitioning and reconnecting.
        ''' For the ended, scanning, waiting and ready states, it calls openRadio again while
        ''' isPlayMode is set, which sets the URL afresh so a dropped stream restarts. After
        ''' pauseRadio, the stopped state only shows its text.
        ''' </summary>
        Private Sub getWMPinfoTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Select Case axWindowsMediaPlayer1.playState
                Case WMPLib.WMPPlayState.wmppsPlaying
                    Me.WMPstatsLabel.Text = axWindowsMediaPlayer1.Ctlcontrols.currentPositionString
                Case WMPLib.WMPPlayState.wmppsPaused, WMPLib.WMPPlayState.wmppsStopped
                    Me.WMPstatsLabel.Text = "已停止"
                Case WMPLib.WMPPlayState.wmppsBuffering
                    Me.WMPstatsLabel.Text = "緩衝處理中: " + axWindowsMediaPlayer1.network.bufferingProgress.ToString() + "%"
                Case WMPLib.WMPPlayState.wmppsTransitioning
                    Me.WMPstatsLabel.Text = "音源取得中，請稍等"
                Case WMPLib.WMPPlayState.wmppsReconnecting
                    Me.WMPstatsLabel.Text = "嘗試重新連線"
                Case WMPLib.WMPPlayState.wmppsMediaEnded, WMPLib.WMPPlayState.wmppsScanForward, WMPLib.WMPPlayState.wmppsScanReverse, WMPLib.WMPPlayState.wmppsWaiting, WMPLib.WMPPlayState.wmppsReady
                    If isPlayMode Then
                        openRadio()
                    End If
            End Select
        End Sub

        Private Sub WMPstatsLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        End Sub

        Private Sub buttonControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If isPlayMode Then
                Me.pauseRadio()
            Else
                Me.openRadio()
            End If
        End Sub

        ''' <summary>
        ''' True between setNowIsMute and setNowIsNMute; while it is True, the player volume is 0
        ''' and the track bar holds the level to restore.
        ''' </summary>
        Private muteMode As Boolean
        ''' <summary>
        ''' Unmutes first. setNowIsNMute copies the track bar value only when muted, and the next
        ''' line sets the same value in either case.
        ''' </summary>
        Private Sub trackBarVolume_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.setNowIsNMute()
            axWindowsMediaPlayer1.settings.volume = trackBarVolume.Value

        End Sub

        Private Sub importRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        End Sub

        Private Sub DefineKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            Dim defineKeyForm As TimeRadio.SubWindows.defineKeyForm = New TimeRadio.SubWindows.defineKeyForm()

            defineKeyForm.ShowDialog()

        End Sub

        Private Sub history_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim hf As TimeRadio.SubWindows.histroyForm = New TimeRadio.SubWindows.histroyForm()
            hf.Show()

        End Sub

        Private Sub seventy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            Me.Opacity = 0.7
        End Sub

        Private Sub eighty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.Opacity = 0.8
        End Sub

        Private Sub ninety_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.Opacity = 0.9

        End Sub

        Private Sub ninetyFive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.Opacity = 0.95

        End Sub

        Private Sub hundred_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.Opacity = 1.0

        End Sub
        ''' <summary>
        ''' Hovering an opacity item previews it by applying the value its click would apply. The
        ''' form keeps whatever was applied last, and that value is saved as Opacity on close.
        ''' </summary>
        Private Sub seventy_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)


            Me.Opacity = 0.7
        End Sub

        Private Sub eighty_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

            Me.Opacity = 0.8

        End Sub

        Private Sub ninety_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Me.Opacity = 0.9
        End Sub

        Private Sub ninetyFive_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Me.Opacity = 0.95
        End Sub

        Private Sub hundred_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Me.Opacity = 1.0

        End Sub
        ''' <summary>
        ''' Acts only when switching to the other style, which keeps exactly one of the two items
        ''' checked; the choice is saved as tipFormStyle.
        ''' </summary>
        Private Sub windowMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)


            If Not windowMenuItem.Checked Then
                windowMenuItem.Checked = True
                balloonMenuItem.Checked = False
                isBalloon = False

            End If
        End Sub

        Private Sub balloonMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If Not balloonMenuItem.Checked Then

                windowMenuItem.Checked = False
                balloonMenuItem.Checked = True
                isBalloon = True


            End If

        End Sub

        ''' <summary>
        ''' Adds the playing station's name to the play history, as openRadio does for stations
        ''' without song updates.
        ''' </summary>
        Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            toolMan.setHistoryPlay(Me.nowPlayingRadio)

        End Sub

        Private Sub offerMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            Dim offerF As TimeRadio.SubWindows.offerForm = New TimeRadio.SubWindows.offerForm()

            offerF.Show()
        End Sub

        ''' <summary>
        ''' Same toggle as menuMute_Click and the mute hotkey handler.
        ''' </summary>
        Private Sub mutePictureBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If muteMode Then
                Me.setNowIsNMute()

            Else
                Me.setNowIsMute()
            End If

        End Sub

        ''' <summary>
        ''' Changes the check mark and, through toolMan.SetAutoRun, the start-up setting together.
        ''' </summary>
        Private Sub autoRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If autoRun.Checked Then
                autoRun.Checked = False
                toolMan.SetAutoRun(False)

            Else
                autoRun.Checked = True
                toolMan.SetAutoRun(True)

            End If
        End Sub

        Private Sub addFansClub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            toolMan.visitFBFansClub()

        End Sub

        ''' <summary>
        ''' Only the check mark changes here. It is saved on close and read in Form1_Load to decide
        ''' whether to play at start.
        ''' </summary>
        Private Sub autoPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If autoPlay.Checked Then
                autoPlay.Checked = False

            Else
                autoPlay.Checked = True

            End If
        End Sub

        Private Sub menuMute_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If muteMode Then
                Me.setNowIsNMute()

            Else
                Me.setNowIsMute()
            End If

        End Sub

        Private Sub checkNewRadioFromWebsite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        End Sub
        ''' <summary>
        ''' When toolMan.checkRadioVersion returns True, the list is current and a message appears
        ''' only if showMessage asks for it. Otherwise, once the user agrees, str is read as a
        ''' version at index 0 followed by name and link pairs. For {"v","A","urlA","B","urlB"} the
        ''' loop visits 1 and 3 and adds A with urlA and B with urlB, skipping any name already
        ''' present. The station window then opens and a summary lists the names added.
        ''' </summary>
        Private Sub checkNewRadioSite(ByVal showMessage As Boolean)

            Dim str As String() = New String() {}
            Dim msg As String = ""
            Dim newRadioCount As Integer = 0
            If toolMan.checkRadioVersion(str) Then

                If showMessage Then

                    MessageBox.Show("已經是最新的囉!!!", "第一名~第一名~第一名~", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            Else

                Dim mbt As DialogResult = MessageBox.Show("有新的電台，是否加入新電台?", "電台更新資訊", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                If mbt = System.Windows.Forms.DialogResult.Yes Then

                    toolMan.radioListVersion = str(0)
                    For i As Integer = 1 To str.Length - 1 Step 2

                        If Not toolMan.checkRadioIsExistInCheckBox(str(i)) Then
                            msg += str(i) + vbLf
                            newRadioCount += 1
                            toolMan.addManualRadio(str(i), str(i + 1), False)
                        End If
                    Next

                    Dim arl As TimeRadio.SubWindows.addRadioList = New TimeRadio.SubWindows.addRadioList()

                    arl.Show()
                    MessageBox.Show("增加了" + newRadioCount.ToString() + "個新電台:" & vbLf & vbLf + msg, "電台更新資訊")
                End If
            End If
        End Sub
        ''' <summary>
        ''' Unlike the startup check, which passes False, this shows a message even when the list is
        ''' current.
        ''' </summary>
        Private Sub checkNewRadioFromWebsite_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.checkNewRadioSite(True)
        End Sub

        ''' <summary>
        ''' This changes the menu strip, which is saved as "titleColor". changeBackColor1_Click
        ''' changes the form background, which is saved as "backColor".
        ''' </summary>
        Private Sub changeTitleColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            Me.menuStrip1.BackColor = toolMan.getRandomColor()
        End Sub

        Private Sub changeBackColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.BackColor = toolMan.getRandomColor()
        End Sub

        Private Sub restoreTitleColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            Me.menuStrip1.BackColor = Color.WhiteSmoke

        End Sub

        Private Sub restoreBackColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.BackColor = Color.WhiteSmoke

        End Sub

        Private Sub nintyEight_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

            Me.Opacity = 0.98
        End Sub

        Private Sub addNewRadio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim aRL As TimeRadio.SubWindows.addRadioList = New TimeRadio.SubWindows.addRadioList()
            aRL.Show()
        End Sub

        Private Sub notifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        End Sub


        Private Sub nowShow_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            toolMan.searchNowPlaying(songInfo)

        End Sub

        ''' <summary>
        ''' Grows the window by 100 pixels and swaps the arrow image, or shrinks it back. extendMode
        ''' keeps the two steps paired, and extendPictureButton_Click does the same.
        ''' </summary>
        Private Sub entendTimeSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If extendMode = False Then
                Me.extendPictureButton.Image = TimeRadio.Properties.Resources.uptrin
                Me.Height += 100
                extendMode = True

            Else
                Me.extendPictureButton.Image = TimeRadio.Properties.Resources.downtrin
                Me.Height -= 100
                extendMode = False
            End If
        End Sub

        ''' <summary>
        ''' Shows the expand button while the pointer is at x 141 to 191 and y 158 to 171, and keeps
        ''' it visible while extended; elsewhere it is hidden. At (150, 160) it shows, and at (140,
        ''' 160) it does not.
        ''' </summary>
        Private Sub mainFrame_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            If (e.X > 140) And (e.X < 192) And (e.Y > 157) And (e.Y < 172) Then
                extendPictureButton.Visible = True

            ElseIf extendMode Then
                extendPictureButton.Visible = True

            Else
                extendPictureButton.Visible = False

            End If

        End Sub

        Private Sub pictureBox1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim ownf As TimeRadio.SubWindows.offerForm = New TimeRadio.SubWindows.offerForm()
            ownf.Show()
        End Sub

        ''' <summary>
        ''' Sets the cursor on the form, so the hand stays until pictureBox1_MouseLeave puts the
        ''' arrow back.
        ''' </summary>
        Private Sub pictureBox1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs)
            Me.Cursor = Cursors.Hand


        End Sub

        Private Sub pictureBox1_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Me.Cursor = Cursors.Arrow

        End Sub

        ''' <summary>
        ''' Cancel returns without exporting. Otherwise the TimeRadio key under HKEY_CURRENT_USER is
        ''' written to the chosen file, and the message follows once ExportKey returns.
        ''' </summary>
        Private Sub exportSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim sfd As SaveFileDialog = New SaveFileDialog()
            sfd.Filter = "TimeRadioSetting (*.reg) | *.reg"
            Dim dr As DialogResult = sfd.ShowDialog(Me)
            If dr = System.Windows.Forms.DialogResult.Cancel Then
                Return

            End If

            toolMan.ExportKey("HKEY_CURRENT_USER\Software\TimeRadio", sfd.FileName)

            MessageBox.Show("設定檔匯出完畢!")


        End Sub

        ''' <summary>
        ''' The order matters: isNeedToSave must be cleared before Application.Restart, because the
        ''' restart closes this window and so runs Form1_FormClosed.
        ''' </summary>
        Private Sub ImportSettingContext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            openFileDialog1.Filter = "TimeRadioSetting (*.reg;*.tr) | *.reg;*.tr"
            openFileDialog1.FileName = ""

            If openFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim fileName As String = openFileDialog1.FileName

                toolMan.ImportKey(fileName)
                Me.isNeedToSave = False
                Application.Restart()

            End If

        End Sub

        ''' <summary>
        ''' Nothing happens unless the user answers Yes. Both deleteReg calls run, and isNeedToSave
        ''' is cleared before restarting, as the import handler does.
        ''' </summary>
        Private Sub restoreSettingContext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim mbt As DialogResult = MessageBox.Show("注意!這將清除TimeRadio的設定值，並回復成預設值!", "電台更新資訊", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If mbt = System.Windows.Forms.DialogResult.Yes Then
                toolMan.deleteReg(True)
                toolMan.deleteReg(False)
                Me.isNeedToSave = False
                Application.Restart()
            End If
        End Sub

        Private Sub extendPictureButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            If extendMode = False Then
                Me.extendPictureButton.Image = TimeRadio.Properties.Resources.uptrin
                Me.Height += 100
                extendMode = True

            Else
                Me.extendPictureButton.Image = TimeRadio.Properties.Resources.downtrin
                Me.Height -= 100
                extendMode = False
            End If

        End Sub

        Private Sub searchLyrice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            toolMan.searchNowPlayingLyrics(songInfo)
        End Sub

        Private Sub howToExportSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim managel As TimeRadio.SubWindows.HowToImportSetting = New TimeRadio.SubWindows.HowToImportSetting()
            managel.Show()

        End Sub
    End Class

End Namespace
