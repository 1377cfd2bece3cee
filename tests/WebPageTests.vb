Imports TimeAndOpenBroweser
Imports WebProgram

''' <summary>
''' Each test puts a station, artist and title into the frame's now-playing state, triggers a menu
''' item, label or picture, and compares the URL that BrowserUrl returns for that action with a
''' fixed address.
''' </summary>
Public Class WebPageTests
    Private ReadOnly frame As mainFrame = TestProgram.Frame()
    Private ReadOnly toolMan As toolManager = toolManager.getInstance

    ''' <summary>
    ''' The station goes to the toolManager instance and the song goes into the frame's private
    ''' songInfo field as a two-element array, artist first and title second.
    ''' </summary>
    Private Sub NowPlaying(ByVal station As String, ByVal artist As String, ByVal title As String)
        toolMan.setNowPlayingRadio(station)
        SetField(frame, "songInfo", New String() {artist, title})
    End Sub

    <Fact>
    Public Sub SearchMenusAndLabelOpenTheSearchForTheSong()
        NowPlaying("(可更新)KISSRADIO", "五月天", "倔強")
        ' Artist and title are joined with "+" in the q parameter, so 五月天 and 倔強 become q=五月天+倔強.
        Const search As String = "http://www.google.com.tw/search?hl=zh-TW&q=五月天+倔強&meta=&aq=f&oq="
        ' The menu item, the searchPlaying item and a left click at (5, 5) on the nowShow control
        ' should all produce the same query.
        Assert.Equal(search, BrowserUrl(Sub() Click("搜尋正在播放的歌曲ToolStripMenuItem")))
        Assert.Equal(search, BrowserUrl(Sub() Click("searchPlaying")))
        Assert.Equal(search, BrowserUrl(Sub() OnUI(Sub() CallPrivate(GetField(frame, "nowShow"), "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)))))
    End Sub

    <Fact>
    Public Sub SearchOnEClassicalOpensItsPlaylist()
        NowPlaying("(可更新)台北愛樂", "", "")
        ' The artist and title are empty here, yet a fixed playlist page is expected rather than a
        ' search, so the station alone picks the page.
        Assert.Equal("http://www.e-classical.com.tw/prtasp/prtcalander/ProgSongList2.asp", BrowserUrl(Sub() Click("searchPlaying")))
    End Sub

    <Theory>
    <InlineData("(可更新)KISSRADIO", "", "", "搜尋正在播放的歌曲ToolStripMenuItem")>
    <InlineData("PTTRadio", "PTTRadio", "", "searchPlaying")>
    <InlineData("PTTRadio", "PTTRadio", "", "searchLyrice")>
    Public Sub NoSongGivesAMessageAndNoPage(ByVal station As String, ByVal artist As String, ByVal title As String, ByVal menu As String)
        NowPlaying(station, artist, title)
        ' Browsed is deleted first so the later Exists check shows it was not written during the
        ' click; the 500 ms sleep leaves time for a late write to appear.
        IO.File.Delete(Browsed)
        Dim messages As New List(Of String)
        WithDialog(Sub() Click(menu), Reading(messages))
        ' Only the first dialog message is read.
        Assert.Contains("尚未接收到歌曲清單，或者此電台不支援更新歌名之功能!", messages(0))
        Threading.Thread.Sleep(500)
        Assert.False(IO.File.Exists(Browsed))
    End Sub

    <Fact>
    Public Sub FindLyricsOpensTheLyricsQuery()
        NowPlaying("(可更新)TSFJazz", "Miles Davis", "So What")
        ' The title goes into sn and the artist into ln, while an, lrc and sx stay empty.
        Assert.Equal("http://lyrics.oiktv.com/search.php?sn=So What&an=&ln=Miles Davis&lrc=&sx=", BrowserUrl(Sub() Click("searchLyrice")))
    End Sub

    <Fact>
    Public Sub HelpMenusAndDonatePictureOpenTheirPages()
        Assert.Equal("http://timeradio.example/?page_id=143", BrowserUrl(Sub() Click("visitWebSite")))
        Assert.Equal("http://timeradio.example/?page_id=143", BrowserUrl(Sub() Click("使用說明ToolStripMenuItem")))
        Assert.Equal("http://timeradio.example/fans", BrowserUrl(Sub() Click("addFansClub")))
        Click("offerMenuItem")
        ' The donate form is found by its caption among the open forms; First throws if none is
        ' open, so the test fails instead of clicking nothing.
        Dim offer As Form = OnUI(Function() Application.OpenForms.Cast(Of Form)().First(Function(f) f.Text = "捐助"))
        Assert.StartsWith("https://www.paypal.com/cgi-bin/webscr?cmd=_donations", BrowserUrl(Sub() Click("donatePictureBox", offer)))
        ' The form is closed on the UI thread so it is not left open for later tests.
        OnUI(Sub() offer.Close())
    End Sub

    <Fact>
    Public Sub UpdateInfoShowsTheChangeList()
        Dim messages As New List(Of String)
        WithDialog(Sub() Click("更新資訊ToolStripMenuItem"), Reading(messages))
        ' The change list appears as a dialog message, so the check looks for one entry's text in
        ' the first message.
        Assert.Contains("v5.8 修正KissRadio無法正確取得歌名的問題V2", messages(0))
    End Sub
End Class
