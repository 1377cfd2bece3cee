Imports TimeAndOpenBroweser
Imports WebProgram

''' <summary>
''' Serves the version file and the station-list file that the program checks through the test
''' proxy. It then answers, in order, the windows those checks open.
''' </summary>
Public Class UpdateTests
    Private Const VersionFile As String = "http://timeradio.example/TimeRadioCheck/version.txt"
    Private Const StationFile As String = "http://timeradio.example/TimeRadioCheck/radioVersion.txt"
    Private ReadOnly frame As mainFrame = TestProgram.Frame()
    Private ReadOnly toolMan As toolManager = toolManager.getInstance

    <Fact>
    Public Sub NewerVersionOpensTheDownloadWindowWhichDownloadsIt()
        ' The lines are program name with version, download address, then change-log lines. V5.9
        ' is newer than the running V5.8, so the download window opens.
        Serve(VersionFile, "TimeRadio V5.9" & vbLf & "http://timeradio.example/files/setup.exe" & vbLf & "修正播放問題" & vbLf & "新增電台", "big5")
        Click("checkNewVerison")
        Dim download As Form = Window("TimeRadio 新版本發行了!!!")
        Try
            Assert.Contains("修正播放問題", OnUI(Function() CStr(GetField(download, "newVersionLog").Text)))
            Assert.False(OnUI(Function() CBool(GetField(frame, "autoRun").Checked)))
            Dim folder As String = IO.Path.Combine(Home, "download")
            IO.Directory.CreateDirectory(folder)
            OnUI(Sub() GetField(download, "folderBrowserDialog1").SelectedPath = folder)
            ' The folder is preset before the click, and the OK answer closes the dialog the click
            ' opens. Nothing is served yet, so this first download fails.
            WithDialog(Sub() Click("downloadButton", download), Pressing("OK"))
            WaitFor(Function() OnUI(Function() CStr(GetField(download, "downloadText").Text)) = "下載失敗!!")
            ' After a failure the open button stays hidden and the download button is enabled
            ' again, so a retry is possible.
            Assert.False(OnUI(Function() CBool(GetField(download, "openNewVersionButton").Visible)))
            Assert.True(OnUI(Function() CBool(GetField(download, "downloadButton").Enabled)))
            ' The setup file is served only now, and its 300000 bytes are compared by length once
            ' the download is complete.
            Serve("http://timeradio.example/files/setup.exe", New String("x"c, 300000))
            WithDialog(Sub() Click("downloadButton", download), Pressing("OK"))
            WaitFor(Function() OnUI(Function() CStr(GetField(download, "downloadText").Text)) = "下載完成!!")
            Assert.Equal(100, OnUI(Function() CInt(GetField(download, "DownloadProgressBar").Value)))
            Assert.True(OnUI(Function() CBool(GetField(download, "openNewVersionButton").Visible)))
            ' The saved file's name is built from the version line, TimeRadioV5.9.exe, and its
            ' length must equal the served file's length.
            Assert.Equal(New IO.FileInfo(IO.Path.Combine(Web, "timeradio.example", "files", "setup.exe")).Length, New IO.FileInfo(IO.Path.Combine(folder, "TimeRadioV5.9.exe")).Length)
        Finally
            OnUI(Sub() download.Close())
        End Try
    End Sub

    <Fact>
    Public Sub SameVersionSaysItIsTheLatest()
        ' A version equal to the running one opens only a message box, with no download window.
        Serve(VersionFile, "TimeRadio V5.8" & vbLf & "http://timeradio.example/files/setup.exe", "big5")
        Dim messages As New List(Of String)
        WithDialog(Sub() Click("checkNewVerison"), Reading(messages))
        Assert.Contains("目前已經是最新版的囉!!!", messages(0))
    End Sub

    ''' <summary>
    ''' An answer for the station window and the count message, which open one right after the
    ''' other: it keeps the window and reads the message.
    ''' </summary>
    Private Function KeepStations(ByVal stations As List(Of Form), ByVal messages As List(Of String)) As Action(Of Form)
        ' Matching on the title lets the same answer handle the station window and the count
        ' message in either order. The window is kept open for a later check.
        Return Sub(f)
                   If f.Text = "加入新電台" Then
                       stations.Add(f)
                   Else
                       Reading(messages)(f)
                   End If
               End Sub
    End Function

    <Fact>
    Public Sub NewerStationListAddsUntickedStationsAndOpensTheirWindow()
        ' The file starts with a version, then name and address pairs separated by spaces and
        ' lines. "已有電台" already exists, so only the two new names are counted.
        toolMan.radioListVersion = "v1"
        toolMan.addManualRadio("已有電台", "http://old.test/", False)
        Serve(StationFile, "v2 已有電台 http://old.test/" & vbLf & "新電台甲 http://new.test/a 新電台乙 http://new.test/b", "big5")
        Dim messages As New List(Of String)
        Dim stations As New List(Of Form)
        Try
            ' The answers are Yes to the update question, then the station window and the count
            ' message in whichever order they come.
            WithDialog(Sub() Click("checkNewRadioFromWebsite"), Pressing("Yes"), KeepStations(stations, messages), KeepStations(stations, messages))
            Assert.Single(stations)
            Assert.Contains("增加了2個新電台:" & vbLf & vbLf & "新電台甲" & vbLf & "新電台乙", messages(0))
            ' The station added unticked before the check must still be unticked afterwards.
            Assert.False(toolMan.getManualStr().Retrieve(0).isSelect)
            Assert.Equal("v2", toolMan.radioListVersion)
            ' The stored version is now v2, the same as the file's, so a second check only reports
            ' the list as current.
            WithDialog(Sub() Click("checkNewRadioFromWebsite"), Reading(messages))
            Assert.Contains("已經是最新的囉!!!", messages(1))
        Finally
            ' Closes the kept windows and removes all three stations so later tests see the list
            ' as it was.
            OnUI(Sub() stations.ForEach(Sub(f) f.Close()))
            For Each name As String In {"已有電台", "新電台甲", "新電台乙"}
                toolMan.delManualRadio(name)
            Next
        End Try
    End Sub

    <Fact>
    Public Sub StartCheckOpensTheStationWindowOnTheWindowsThread()
        toolMan.radioListVersion = "v1"
        Serve(StationFile, "v3 開機電台 http://boot.test/", "big5")
        Dim stations As New List(Of Form)
        Try
            ' The timer handler is run on a pool thread, as a timer's Elapsed would be. The window
            ' it opens must still belong to the UI thread, so InvokeRequired read there is False.
            WithDialog(Sub() Threading.ThreadPool.QueueUserWorkItem(Sub() CallPrivate(frame, "checkRadioVersionTimer_Elapsed", Nothing, Nothing)),
                       Pressing("Yes"), KeepStations(stations, New List(Of String)), KeepStations(stations, New List(Of String)))
            Assert.False(OnUI(Function() stations.Single().InvokeRequired))
            Assert.True(toolMan.checkRadioIsExistInCheckBox("開機電台"))
        Finally
            OnUI(Sub() stations.ForEach(Sub(f) f.Close()))
            toolMan.delManualRadio("開機電台")
        End Try
    End Sub
End Class
