Imports TimeAndOpenBroweser

Public Class CountdownTests
    ''' <summary>
    ''' The frame is the program's one window, shared with the other test classes, so the time
    ''' boxes, radio buttons and play mode carry over between tests; each test here puts back what
    ''' it changes.
    ''' </summary>
    Private ReadOnly frame As mainFrame = TestProgram.Frame()

    ''' <summary>
    ''' Writes each part of the target time into its own box, from year down to second; the
    ''' countdown button takes its target from these six boxes.
    ''' </summary>
    Private Sub SetTime(ByVal time As Date)
        OnUI(Sub()
                 For Each part As KeyValuePair(Of String, Integer) In {New KeyValuePair(Of String, Integer)("textYear", time.Year), New KeyValuePair(Of String, Integer)("textMonth", time.Month),
                                                                        New KeyValuePair(Of String, Integer)("textDay", time.Day), New KeyValuePair(Of String, Integer)("textHour", time.Hour),
                                                                        New KeyValuePair(Of String, Integer)("textMin", time.Minute), New KeyValuePair(Of String, Integer)("textSec", time.Second)}
                     GetField(frame, part.Key).Text = part.Value.ToString()
                 Next
             End Sub)
    End Sub

    Private Function Playing() As Boolean
        Return OnUI(Function() CBool(GetField(frame, "isPlayMode")))
    End Function

    <Fact>
    Public Sub TenSecondsButtonFillsNowPlusTenSeconds()
        ' The expected time is taken after the click and the boxes drop fractions, so shown is
        ' never later than expected. For example, a click at 12:00:00.9 shows 12:00:10, and the
        ' expected 12:00:10.95 is 0.95 s ahead, inside the 0 to 2 s range.
        Click("button_tenSecond")
        Dim expected As Date = Date.Now.AddSeconds(10)
        Dim shown As New Date(CInt(Text("textYear")), CInt(Text("textMonth")), CInt(Text("textDay")), CInt(Text("textHour")), CInt(Text("textMin")), CInt(Text("textSec")))
        Assert.InRange((expected - shown).TotalSeconds, 0, 2)
    End Sub

    <Fact>
    Public Sub CountdownOpensTheRadioAtTheTimeAndClosesItInCloseMode()
        ' A radio left playing by an earlier test is stopped first, so the wait below can only
        ' pass if the countdown itself starts playing.
        If Playing() Then Click("buttonControl")
        SetTime(Date.Now.AddSeconds(3))
        Click("buttonFinalCountDown")
        Assert.Equal("停止", Text("buttonFinalCountDown"))
        ' Allows up to 10 s for the 3-second countdown to open the radio; the button caption must
        ' then be back to its start text.
        WaitFor(Function() Playing(), 10)
        Assert.Equal("開始倒數", Text("buttonFinalCountDown"))
        ' With radioButton_close checked, the same countdown closes the radio instead; Finally
        ' checks radioButton_open again so later countdowns open it.
        OnUI(Sub() CType(GetField(frame, "radioButton_close"), RadioButton).Checked = True)
        Try
            SetTime(Date.Now.AddSeconds(2))
            Click("buttonFinalCountDown")
            WaitFor(Function() Not Playing(), 10)
            Assert.Equal("暫停中...", Text("nowShow"))
        Finally
            OnUI(Sub() CType(GetField(frame, "radioButton_open"), RadioButton).Checked = True)
        End Try
    End Sub

    <Fact>
    Public Sub StopEndsTheCountdownAndAPastTimeIsRefused()
        ' The target is an hour and a second ahead, so the text first reads 0天1時0分1秒 and matches
        ' once it drops under an hour, for example 0天0時59分59秒; # in Like stands for one digit.
        SetTime(Date.Now.AddHours(1).AddSeconds(1))
        Click("buttonFinalCountDown")
        WaitFor(Function() Text("nowShow") Like "還有0天0時59分5#秒自動開啟電台")
        ' A second click while counting stops the countdown: the caption goes back and countTimer
        ' is disabled.
        Click("buttonFinalCountDown")
        Assert.Equal("開始倒數", Text("buttonFinalCountDown"))
        Assert.False(OnUI(Function() CType(GetField(frame, "countTimer"), Timer).Enabled))
        ' A target a minute in the past is refused with a message, and the countdown stays off.
        SetTime(Date.Now.AddMinutes(-1))
        Dim messages As New List(Of String)
        WithDialog(Sub() Click("buttonFinalCountDown"), Reading(messages))
        Assert.Contains("輸入的時間已經過囉!", messages(0))
        Assert.Equal("開始倒數", Text("buttonFinalCountDown"))
    End Sub

    <Fact>
    Public Sub DateDiffGivesTheAbsoluteDifferenceInWholeSeconds()
        ' DateDiff splits the absolute gap into days, hours, minutes and seconds and drops
        ' fractions: 40 days 2:03:04.7 gives 4 seconds, either order gives the same text, and 999
        ' ms gives all zeros.
        Dim start As New Date(2026, 1, 1, 0, 0, 0)
        Dim later As Date = start.AddDays(40).AddHours(2).AddMinutes(3).AddSeconds(4.7)
        Assert.Equal("40天2時3分4秒", CallPrivate(frame, "DateDiff", start, later))
        Assert.Equal("40天2時3分4秒", CallPrivate(frame, "DateDiff", later, start))
        Assert.Equal("0天0時0分0秒", CallPrivate(frame, "DateDiff", start, start.AddMilliseconds(999)))
    End Sub

    <Fact>
    Public Sub ExtendShowsTheTimePanelAndTheArrowShowsOnHover()
        ' entendTimeSetting grows the window by exactly 100 pixels and extendPictureButton shrinks
        ' it back; the height is polled because it need not change at once.
        Dim height As Integer = OnUI(Function() frame.Height)
        Click("entendTimeSetting")
        WaitFor(Function() OnUI(Function() frame.Height) = height + 100)
        Click("extendPictureButton")
        WaitFor(Function() OnUI(Function() frame.Height) = height)
        ' OnMouseMove is called directly, first at (160,165) where the arrow shows and then at
        ' (20,20) away from it; the arrow's Visible follows the pointer.
        OnUI(Sub() CallPrivate(frame, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 160, 165, 0)))
        Assert.True(OnUI(Function() CBool(GetField(frame, "extendPictureButton").Visible)))
        OnUI(Sub() CallPrivate(frame, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 20, 20, 0)))
        Assert.False(OnUI(Function() CBool(GetField(frame, "extendPictureButton").Visible)))
    End Sub
End Class
