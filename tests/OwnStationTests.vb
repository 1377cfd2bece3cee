Imports TimeAndOpenBroweser
Imports WebProgram

Public Class OwnStationTests
    Private ReadOnly frame As mainFrame = TestProgram.Frame()
    Private ReadOnly toolMan As toolManager = toolManager.getInstance

    Private Function List(ByVal stations As Form) As CheckedListBox
        Return CType(GetField(stations, "checkedListBox1"), CheckedListBox)
    End Function

    Private Function StationBox() As String()
        Return OnUI(Function() CType(GetField(frame, "comboBox1"), ComboBox).Items.Cast(Of String)().ToArray())
    End Function

    <Fact>
    Public Sub ManualAddAsksNameThenAddressAndRefusesADuplicate()
        ' addNewRadio opens the own-station window, which is then found by its title 加入新電台.
        Click("addNewRadio")
        Dim stations As Form = Window("加入新電台")
        Try
            ' manualButton asks for the name and then the address in two input boxes; the new
            ' station lands first in the list, already ticked.
            WithDialog(Sub() Click("manualButton", stations), Typing("手動電台"), Typing("http://manual.test/live"))
            Assert.Equal("手動電台", OnUI(Function() List(stations).Items(0).ToString()))
            Assert.True(OnUI(Function() List(stations).GetItemChecked(0)))
            Dim messages As New List(Of String)
            ' The same name is refused with a message, which comes only after both boxes have been
            ' answered.
            WithDialog(Sub() Click("manualButton", stations), Typing("手動電台"), Typing("http://other.test/"), Reading(messages))
            Assert.Contains("清單中已有相同的電台名稱", messages(0))
            ' An empty name ends the add at once, so no address box follows and the list keeps its
            ' one station.
            WithDialog(Sub() Click("manualButton", stations), Typing(""))
            Assert.Equal(1, OnUI(Function() List(stations).Items.Count))
            ' Moving the pointer over the first row at (40,5) sets the list's tooltip to that
            ' station's address.
            OnUI(Sub() CallPrivate(List(stations), "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 40, 5, 0)))
            Assert.Equal("http://manual.test/live", OnUI(Function() CType(GetField(stations, "toolTip1"), ToolTip).GetToolTip(List(stations))))
        Finally
            ' Closing the window and deleting through toolMan leave no station behind for later
            ' tests, even when an assert failed.
            OnUI(Sub() stations.Close())
            toolMan.delManualRadio("手動電台")
        End Try
    End Sub

    <Fact>
    Public Sub TickedStationsGoIntoTheStationBoxAndPlay()
        ' Both stations are added unticked (the third argument False), so only the one ticked in
        ' the window below should reach the station box.
        toolMan.addManualRadio("甲台", "http://a.test/live", False)
        toolMan.addManualRadio("乙台", "http://b.test/live", False)
        Click("addNewRadio")
        Dim stations As Form = Window("加入新電台")
        OnUI(Sub() List(stations).SetItemChecked(List(stations).Items.IndexOf("乙台"), True))
        ' 乙台 was added last, so it sits at index 0, and ticking it in the list has already set the
        ' stored isSelect.
        Assert.True(toolMan.getManualStr().Retrieve(0).isSelect)
        Click("submitButton", stations)
        Try
            Assert.Contains("乙台", StationBox())
            Assert.DoesNotContain("甲台", StationBox())
            Choose("乙台")
            ' openRadio plays whichever station is chosen in the station box, so the player's URL
            ' must be 乙台's address.
            OnUI(Sub() CallPrivate(frame, "openRadio"))
            Assert.Equal("http://b.test/live", frame.axWindowsMediaPlayer1.URL)
            Click("buttonControl")
        Finally
            ' The default station is chosen again before the test stations are deleted, and
            ' deleting through toolMan must also take 乙台 out of the station box.
            Choose("(可更新)KISSRADIO")
            toolMan.delManualRadio("甲台")
            toolMan.delManualRadio("乙台")
        End Try
        Assert.DoesNotContain("乙台", StationBox())
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedStationEverywhere()
        ' The station is in the own list, ticked, and also in the radio list, so deleteButton must
        ' remove it from the list, the station box and getRadioList alike.
        toolMan.addManualRadio("刪除台", "http://d.test/live", True)
        toolMan.addNewRadioSite("刪除台", "http://d.test/live")
        Click("addNewRadio")
        Dim stations As Form = Window("加入新電台")
        Try
            OnUI(Sub() List(stations).SelectedItem = "刪除台")
            Click("deleteButton", stations)
            Assert.False(toolMan.checkRadioIsExistInCheckBox("刪除台"))
            Assert.DoesNotContain("刪除台", OnUI(Function() List(stations).Items.Cast(Of String)().ToArray()))
            Assert.DoesNotContain("刪除台", StationBox())
            Assert.False(toolMan.getRadioList().ContainsKey("刪除台"))
        Finally
            OnUI(Sub() stations.Close())
        End Try
    End Sub

    <Fact>
    Public Sub WebUpdateAddsTheListedStations()
        ' The served file holds a version word, then a station name and address, in Big5;
        ' fromWEBButton reads it, adds the station and reports one new station.
        Serve("http://timeradio.example/TimeRadioCheck/radioVersion.txt", "v9 網路台 http://web.test/live", "big5")
        Click("addNewRadio")
        Dim stations As Form = Window("加入新電台")
        Dim messages As New List(Of String)
        Try
            WithDialog(Sub() Click("fromWEBButton", stations), Reading(messages))
            Assert.Contains("增加了1個新電台", messages(0))
            Assert.Contains("網路台", OnUI(Function() List(stations).Items.Cast(Of String)().ToArray()))
        Finally
            OnUI(Sub() stations.Close())
            toolMan.delManualRadio("網路台")
        End Try
    End Sub
End Class
