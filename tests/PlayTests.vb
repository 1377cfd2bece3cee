Imports TimeAndOpenBroweser

''' <summary>
''' Drives the main window through its private handlers on the UI thread. It then checks the player,
''' the labels, the play history and the text written to native stdout.
''' </summary>
Public Class PlayTests
    Private ReadOnly frame As mainFrame = TestProgram.Frame()

    Private Function Player() As AxWMPLib.AxWindowsMediaPlayer
        Return frame.axWindowsMediaPlayer1
    End Function

    Private Sub StopPlaying()
        ' The play button toggles, so it is clicked only while isPlayMode is set. Each test that
        ' calls this starts from a stopped player whatever an earlier test left.
        If OnUI(Function() CBool(GetField(frame, "isPlayMode"))) Then Click("buttonControl")
    End Sub

    <Fact>
    Public Sub PlayButtonPlaysTheStationAndPausesIt()
        StopPlaying()
        Choose("(可更新)ICRT")
        Click("buttonControl")
        Assert.Equal("mms://bcr.media.hinet.net/RA000038", Player().URL)
        Assert.Equal(WMPLib.WMPPlayState.wmppsPlaying, Player().playState)
        ' The stats label shows an elapsed time once playback is counted. The Like pattern matches
        ' two digits, a colon and two digits, for example "00:03".
        WaitFor(Function() Text("WMPstatsLabel") Like "##:##")
        Click("buttonControl")
        Assert.Equal(WMPLib.WMPPlayState.wmppsStopped, Player().playState)
        Assert.Equal("暫停中...", Text("nowShow"))
        WaitFor(Function() Text("WMPstatsLabel") = "已停止")
    End Sub

    <Fact>
    Public Sub StationWithoutParserShowsPlayingAndGoesIntoHistory()
        StopPlaying()
        ' Pressing Enter (character 13) in the station box plays the selected station without the
        ' play button.
        OnUI(Sub()
                 Dim box As ComboBox = GetField(frame, "comboBox1")
                 box.SelectedItem = "飛碟聯播網"
                 CallPrivate(box, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
             End Sub)
        Assert.Equal("mms://bcr.media.hinet.net/RA000072", Player().URL)
        ' Choosing another station while one plays switches to it and starts it. The captured
        ' output is what the native side prints when the program sends the Messenger text.
        Dim sent As String = NativeOutput(Sub() Choose("PTTRadio"))
        ' In a VB string "\0" is a literal backslash and zero, not a null character. The "1" after
        ' Music marks the text as shown, while switching the menu off sends "0".
        Assert.Contains("\0Music\01\0{0}\0Now On TimeRadio : PTTRadio\0\0\0\0", sent)
        Assert.Equal("http://cast.ptt.cc:8000/yes", Player().URL)
        Assert.Equal("播放中", Text("nowShow"))
        Assert.Equal({"PTTRadio", ""}, frame.getSongInfo())
        ' The newest history entry is the first CRLF-separated line, and it ends with a space and
        ' the station name.
        Assert.EndsWith(" PTTRadio", WebProgram.toolManager.getInstance.getHistoryPlay().Split({vbCrLf}, StringSplitOptions.None)(0))
        ' Leaves the station paused so the next test's StopPlaying finds a settled state.
        Click("pauseMenuBtn")
    End Sub

    <Fact>
    Public Sub NowPlayingSongShowsInLabelHistoryAndTipWindowThatHides()
        StopPlaying()
        ' The page must be served before the play click, because the fetch starts as soon as
        ' playback does.
        Serve("http://www.kiss.com.tw/", "<div>現在播放<span>：<a href=""/a"">周杰倫</a> - <a href=""/s"">晴天</a></span></div><div>即將播放：<span>x</span></div>")
        ' Switches the tip display to the tip window. The Finally block clicks balloonMenuItem to
        ' switch it back for later tests.
        Click("windowMenuItem")
        Dim tip As tipForm = tipForm.getInstance
        Try
            Choose("(可更新)KISSRADIO")
            Dim fetching As String = Nothing
            ' The label is read in the same UI call as the click, before the worker can replace
            ' it, so fetching holds the interim text and not the song.
            Dim sent As String = NativeOutput(Sub()
                                                  fetching = OnUI(Function()
                                                                      Click("buttonControl")
                                                                      Return CStr(GetField(frame, "nowShow").Text)
                                                                  End Function)
                                                  WaitFor(Function() Text("nowShow") = "周杰倫 - 晴天")
                                                  ' The worker sends the Messenger text after the label and before the tip.
                                                  WaitFor(Function() OnUI(Function() tip.Visible))
                                              End Sub)
            Assert.Equal("擷取歌曲資訊中", fetching)
            Assert.Contains("\0Music\01\0{0}\0TimeRadio: 周杰倫-晴天\0\0\0\0", sent)
            Assert.EndsWith(" 周杰倫-晴天", WebProgram.toolManager.getInstance.getHistoryPlay().Split({vbCrLf}, StringSplitOptions.None)(0))
            ' The notify icon and the history join artist and title with a bare hyphen. The label
            ' uses " - " and the tip a space.
            Assert.Equal("周杰倫-晴天", OnUI(Function() CType(GetField(frame, "notifyIcon1"), NotifyIcon).Text))
            Assert.Contains("周杰倫 晴天", OnUI(Function() CStr(GetField(tip, "tipLabel").Text)))
            ' The tip window hides itself after a while, and up to 10 seconds is allowed for that.
            WaitFor(Function() Not OnUI(Function() tip.Visible), 10)
        Finally
            Click("balloonMenuItem")
            StopPlaying()
        End Try
    End Sub

    <Fact>
    Public Sub SongTipMenusStayInStep()
        ' The two song-tip items mirror each other. After one click on each, both are back where
        ' they began, so the test leaves no lasting change.
        Click("songTip1")
        Assert.False(OnUI(Function() CBool(GetField(frame, "songTip").Checked)))
        Click("songTip")
        Assert.True(OnUI(Function() CBool(GetField(frame, "songTip1").Checked)))
    End Sub

    <Fact>
    Public Sub MessengerMenusStayInStepAndSwitchingOffSendsTheText()
        Dim sent As String = NativeOutput(Sub() Click("msnShowMenu1"))
        Assert.False(OnUI(Function() CBool(GetField(frame, "msnShowMenu").Checked)))
        ' Switching Messenger display off sends the plain program text with flag "0". Switching it
        ' back on, below, sends nothing.
        Assert.Contains("\0Music\00\0{0}\0TimeRadio!!\0\0\0\0", sent)
        sent = NativeOutput(Sub() Click("msnShowMenu"))
        Assert.True(OnUI(Function() CBool(GetField(frame, "msnShowMenu1").Checked)))
        Assert.Equal("", sent)
    End Sub

    ''' <summary>One wheel notch up, as Mono sends it to the focused control.</summary>
    Private Sub WheelOn(ByVal target As Control)
        ' &H20A is WM_MOUSEWHEEL. The wheel delta of 120, one notch, goes in the high word of
        ' wParam, which is why it is shifted left by 16 bits.
        OnUI(Sub() CallPrivate(target, "WndProc", Message.Create(target.Handle, &H20A, New IntPtr(120 << 16), IntPtr.Zero)))
    End Sub

    ''' <summary>The control Mono gives the keys and the wheel to.</summary>
    Private Function Focused() As Control
        ' XplatUI is internal to Mono's Windows Forms, so GetFocus is reached by reflection. It
        ' returns the focused native handle, and FromHandle maps that back to its control.
        Dim xplatUI As Type = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUI")
        Return OnUI(Function() Control.FromHandle(CType(xplatUI.GetMethod("GetFocus", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(Nothing, Nothing), IntPtr)))
    End Function

    <Fact>
    Public Sub VolumeFollowsTrackBarWheelAndMute()
        ' Setting the track bar value moves the player volume to the same number.
        OnUI(Sub() CType(GetField(frame, "trackBarVolume"), TrackBar).Value = 40)
        Assert.Equal(40, Player().settings.volume)
        ' A wheel delta of 120 on the frame, on the track bar, and on whatever control holds focus
        ' after the play click each raise the volume by exactly one: 40, 41, 42, 43.
        OnUI(Sub() CallPrivate(frame, "OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 120)))
        Assert.Equal(41, Player().settings.volume)
        WheelOn(GetField(frame, "trackBarVolume"))
        Assert.Equal(42, Player().settings.volume)
        Click("buttonControl")
        WheelOn(Focused())
        Assert.Equal(43, Player().settings.volume)
        Click("buttonControl")
        ' Muting sets the volume to 0 and checks menuMute. Unmuting through the menu restores the
        ' 43 held before.
        Click("mutePictureBox")
        Assert.Equal(0, Player().settings.volume)
        Assert.True(OnUI(Function() CBool(GetField(frame, "menuMute").Checked)))
        Click("menuMute")
        Assert.Equal(43, Player().settings.volume)
        Assert.False(OnUI(Function() CBool(GetField(frame, "menuMute").Checked)))
    End Sub
End Class
