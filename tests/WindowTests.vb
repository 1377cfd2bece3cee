Imports TimeAndOpenBroweser
Imports WebProgram

Public Class WindowTests
    Private ReadOnly frame As mainFrame = TestProgram.Frame()

    Private Function TrayIcon() As NotifyIcon
        ' notifyIcon1 is private and is read through GetField.
        Return CType(GetField(frame, "notifyIcon1"), NotifyIcon)
    End Function

    ''' <summary>
    ''' Minimises as Esc in the station box does, which sends the window into the tray. The window
    ''' manager restores a window after Show returns, so a test waits for it before minimising.
    ''' </summary>
    Private Sub Minimise()
        ' ChrW(27) is the Esc character, passed to comboBox1's OnKeyPress on the UI thread.
        OnUI(Sub() CallPrivate(GetField(frame, "comboBox1"), "OnKeyPress", New KeyPressEventArgs(ChrW(27))))
        ' The tray icon becoming visible marks the end of minimising.
        WaitFor(Function() OnUI(Function() TrayIcon().Visible))
    End Sub

    <Fact>
    Public Sub TrayRestoresByDoubleClickAndMenu()
        Minimise()
        Assert.False(OnUI(Function() frame.Visible))
        ' A double click on the tray icon should show the frame and hide the icon again.
        OnUI(Sub() CallPrivate(TrayIcon(), "OnDoubleClick", EventArgs.Empty))
        Assert.True(OnUI(Function() frame.Visible))
        Assert.False(OnUI(Function() TrayIcon().Visible))
        ' Waiting for Normal before minimising again follows the restore rule described on
        ' Minimise.
        WaitFor(Function() OnUI(Function() frame.WindowState = FormWindowState.Normal))
        Minimise()
        ' The resumeWindow item is the second way back from the tray, and it is checked the same
        ' way.
        Click("resumeWindow")
        Assert.True(OnUI(Function() frame.Visible))
        Assert.False(OnUI(Function() TrayIcon().Visible))
        WaitFor(Function() OnUI(Function() frame.WindowState = FormWindowState.Normal))
    End Sub

    <Fact>
    Public Sub ColoursChangeAndRestore()
        ' restoreBackColor runs first so the test starts from WhiteSmoke whatever earlier tests
        ' left; changeTitleColor must not change the frame's BackColor.
        Click("restoreBackColor")
        Click("changeTitleColor")
        Assert.Equal(Color.WhiteSmoke, OnUI(Function() frame.BackColor))
        Click("changeBackColor1")
        Click("restoreBackColor")
        Assert.Equal(Color.WhiteSmoke, OnUI(Function() frame.BackColor))
        Click("restoreTitleColor")
        Assert.Equal(Color.WhiteSmoke, OnUI(Function() CType(GetField(frame, "menuStrip1"), MenuStrip).BackColor))
    End Sub

    <Fact>
    Public Sub OpacityMenusSetAndHoverPreviews()
        Click("seventy")
        ' The third argument rounds both values to two decimals before comparing.
        Assert.Equal(0.7, OnUI(Function() frame.Opacity), 2)
        ' A mouse move over the hundred item previews full opacity without clicking it.
        OnUI(Sub() CallPrivate(GetField(frame, "hundred"), "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0)))
        Assert.Equal(1.0, OnUI(Function() frame.Opacity), 2)
        Click("nintyEight")
        Assert.Equal(0.98, OnUI(Function() frame.Opacity), 2)
        Click("ninety")
    End Sub

    <Fact>
    Public Sub HistoryKeepsTheNewestHundredNewestFirst()
        Dim toolMan As toolManager = toolManager.getInstance
        For i As Integer = 1 To 105
            toolMan.setHistoryPlay("歌" & i.ToString())
        Next
        ' RemoveEmptyEntries keeps a trailing CRLF from counting as a line.
        Dim lines As String() = toolMan.getHistoryPlay().Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal(100, lines.Length)
        Assert.EndsWith(" 歌105", lines(0))
        Assert.EndsWith(" 歌6", lines(99))
        Click("history")
        Dim history As Form = Window("歷史撥放歌曲")
        Try
            ' The history box opens holding exactly the text that getHistoryPlay returns.
            Assert.Equal(toolMan.getHistoryPlay(), OnUI(Function() CStr(GetField(history, "historyTextBox").Text)))
            toolMan.setHistoryPlay("歌106")
            Click("updateButton", history)
            ' Each entry starts with a time, so after the update the box begins with the first two
            ' characters of the current long time string.
            Assert.StartsWith(Date.Now.ToLongTimeString().Substring(0, 2), OnUI(Function() CStr(GetField(history, "historyTextBox").Text)))
            ' The text is split on vbLf and vbLf is added back, so the first line must end " 歌106"
            ' followed by CRLF.
            Assert.Contains(" 歌106" & vbCrLf, OnUI(Function() CStr(GetField(history, "historyTextBox").Text)).Split({vbLf}, StringSplitOptions.None)(0) & vbLf)
        Finally
            ' The history window is closed in Finally, so it closes even when an assertion fails.
            OnUI(Sub() history.Close())
        End Try
    End Sub
End Class
