Imports System.ComponentModel
Imports JLib.Hotkey
Imports TimeAndOpenBroweser
Imports WebProgram

Public Class HotkeyTests
    Private ReadOnly frame As mainFrame = TestProgram.Frame()
    Private ReadOnly toolMan As toolManager = toolManager.getInstance

    ''' <summary>Raises the hotkey's Pressed as its key combination does.</summary>
    Private Sub Press(ByVal hotkey As GlobalHotkey)
        ' VB keeps an event's handlers in a hidden field named after the event plus Event, so
        ' invoking PressedEvent runs the frame's handlers as a key press would, without going
        ' through the message filter.
        OnUI(Sub() CType(GetField(hotkey, "PressedEvent"), [Delegate]).DynamicInvoke(hotkey, New HandledEventArgs()))
    End Sub

    Private Function Volume() As Integer
        Return frame.axWindowsMediaPlayer1.settings.volume
    End Function

    <Fact>
    Public Sub DefaultHotkeysChangeVolumeMutePlayAndMinimise()
        ' Starting at 50 makes the steps known: each volume press moves 3, so one up gives 53 and
        ' two downs give 47, and the track bar must follow the player.
        OnUI(Sub() CType(GetField(frame, "trackBarVolume"), TrackBar).Value = 50)
        Press(frame.key_volUp)
        Assert.Equal(53, Volume())
        Assert.Equal(53, OnUI(Function() CType(GetField(frame, "trackBarVolume"), TrackBar).Value))
        Press(frame.key_volDown)
        Press(frame.key_volDown)
        Assert.Equal(47, Volume())
        ' The first key_play press mutes to 0, and the second gives back the 47 that was in effect
        ' before.
        Press(frame.key_play)
        Assert.Equal(0, Volume())
        Press(frame.key_play)
        Assert.Equal(47, Volume())
        ' Earlier tests may leave play mode either way, so it is read first; two Key_pause presses
        ' must flip it and then flip it back.
        Dim playing As Boolean = OnUI(Function() CBool(GetField(frame, "isPlayMode")))
        Press(frame.Key_pause)
        Assert.NotEqual(playing, OnUI(Function() CBool(GetField(frame, "isPlayMode"))))
        Press(frame.Key_pause)
        Assert.Equal(playing, OnUI(Function() CBool(GetField(frame, "isPlayMode"))))
        ' key_minOrmax hides the window and shows the tray icon, and a second press shows the
        ' window again.
        Press(frame.key_minOrmax)
        Assert.False(OnUI(Function() frame.Visible))
        Assert.True(OnUI(Function() CType(GetField(frame, "notifyIcon1"), NotifyIcon).Visible))
        Press(frame.key_minOrmax)
        Assert.True(OnUI(Function() frame.Visible))
    End Sub

    <Fact>
    Public Sub ShowTipHotkeyShowsTheSongWindow()
        ' After windowMenuItem the tip appears in tipForm's window; Finally clicks balloonMenuItem
        ' to undo that choice for later tests.
        Click("windowMenuItem")
        Try
            ' songInfo holds the artist and then the title, and the tip joins them with a space,
            ' as 五月天 倔強.
            SetField(frame, "songInfo", New String() {"五月天", "倔強"})
            Press(frame.key_showTip)
            Assert.True(OnUI(Function() tipForm.getInstance.Visible))
            Assert.Contains("五月天 倔強", OnUI(Function() CStr(GetField(tipForm.getInstance, "tipLabel").Text)))
        Finally
            Click("balloonMenuItem")
        End Try
    End Sub

    <Fact>
    Public Sub OpenHotkeyMenuUnregistersAndRegistersAgain()
        ' Turning openHotKey off and on must create new GlobalHotkey objects, so the old reference
        ' is kept for comparison.
        Dim before As GlobalHotkey = frame.key_volUp
        Click("openHotKey")
        Assert.False(OnUI(Function() CBool(GetField(frame, "openHotKey").Checked)))
        Click("openHotKey")
        Assert.True(OnUI(Function() CBool(GetField(frame, "openHotKey").Checked)))
        Assert.NotSame(before, frame.key_volUp)
    End Sub

    <Fact>
    Public Sub DefineKeyWindowStoresPressedKeysAndRestoresDefaults()
        Dim shown As New List(Of String)
        Try
            ' The volume-up box starts at the default Ctrl+F8. A pressed combination shows as its
            ' modifiers plus the key, and a bare F5 in the pause box shows as Alt+F5, so a key
            ' with no modifier gets Alt added.
            WithDialog(Sub() Click("DefineKey"), Sub(keys)
                                                     shown.Add(CStr(GetField(keys, "volUptextBox").Text))
                                                     CallPrivate(GetField(keys, "volUptextBox"), "OnKeyDown", New KeyEventArgs(Windows.Forms.Keys.Control Or Windows.Forms.Keys.Alt Or Windows.Forms.Keys.P))
                                                     shown.Add(CStr(GetField(keys, "volUptextBox").Text))
                                                     CallPrivate(GetField(keys, "pausetextBox"), "OnKeyDown", New KeyEventArgs(Windows.Forms.Keys.F5))
                                                     shown.Add(CStr(GetField(keys, "pausetextBox").Text))
                                                     Click("submitButton", keys)
                                                 End Sub)
            Assert.Equal({"Ctrl+F8", "Ctrl+Alt+P", "Alt+F5"}, shown.ToArray())
            Assert.Equal(Windows.Forms.Keys.P, toolMan.actionVolUp.key)
            Assert.True(toolMan.actionVolUp.Ctrl AndAlso toolMan.actionVolUp.Alt)
            Assert.Equal(Windows.Forms.Keys.F5, toolMan.actionPause.key)
            Assert.True(toolMan.actionPause.Alt AndAlso Not toolMan.actionPause.Ctrl)
            ' combination holds the key ORed with modifier flags, so And KeyCode leaves only P,
            ' which shows that the frame registered a new hotkey from the stored action.
            Assert.Equal(Windows.Forms.Keys.P, CType(GetField(frame.key_volUp, "combination"), Keys) And Windows.Forms.Keys.KeyCode)
        Finally
            ' defaultButton restores the defaults even when an assert above failed, so later tests
            ' again find F8 with Ctrl and no Alt.
            WithDialog(Sub() Click("DefineKey"), Sub(keys) Click("defaultButton", keys))
        End Try
        Assert.Equal(Windows.Forms.Keys.F8, toolMan.actionVolUp.key)
        Assert.False(toolMan.actionPause.Alt)
    End Sub

    <Fact>
    Public Sub WhatIsHotkeyListsTheDefaults()
        Dim messages As New List(Of String)
        WithDialog(Sub() Click("whatisHotkey"), Reading(messages))
        ' The help message lists the default keys, and its spacing must match exactly.
        Assert.Contains("CTRL  + F7  音量變小", messages(0))
    End Sub

    <Fact>
    Public Sub HotkeyBytesRoundTrip()
        ' One hotKeyStruct packs into 6 bytes: F11 (122, hex 7A) as a little-endian 4-byte key,
        ' then Ctrl as 1 and Alt as 0.
        Dim one As New toolManager.hotKeyStruct With {.key = Windows.Forms.Keys.F11, .Ctrl = True, .Alt = False}
        Assert.Equal({CByte(&H7A), 0, 0, 0, 1, 0}, toolMan.StructToBytes(one))
        Assert.Equal(one, toolMan.BytesToStruct(toolMan.StructToBytes(one)))
        Dim many As toolManager.hotKeyStruct() = {one, New toolManager.hotKeyStruct With {.key = Windows.Forms.Keys.A, .Alt = True}}
        ' An array round-trips when its count is given: 2 structs take 12 bytes.
        Assert.Equal(many, toolMan.BytesToStruct(toolMan.StructToBytes(many, 2), 2))
        ' A length that is not 6 bytes per struct is refused: 5 bytes for one struct or 7 bytes
        ' for two both throw ArgumentException.
        Assert.Throws(Of ArgumentException)(Function() toolMan.BytesToStruct(New Byte(4) {}))
        Assert.Throws(Of ArgumentException)(Function() toolMan.BytesToStruct(New Byte(6) {}, 2))
    End Sub
End Class
