Imports TimeRadio.WebParser

''' <summary>
''' Each test gives the test web server a page, or removes it, at the address a parser reads. It
''' then checks the two strings the parser returns.
''' </summary>
Public Class ParserTests
    Public Sub New()
        ' Frame() starts the program once and points the default web proxy at the test server, so
        ' parser requests reach the served pages.
        TestProgram.Frame()
    End Sub

    ''' <summary>Serves the page (Nothing: none, so the request fails) and asks a new parser.</summary>
    Private Function Read(Of T As {basicParser, New})(ByVal url As String, ByVal page As String, Optional ByVal encoding As String = "big5") As String()
        ' The page is written in the encoding the site uses. The default here is big5, unlike
        ' Serve's own utf-8 default, so only the tests that pass "utf-8" get UTF-8 bytes.
        Serve(url, page, encoding)
        Return New T().updateInfo()
    End Function

    <Fact>
    Public Sub KissRadioReadsTheNowPlayingSpan()
        Const url As String = "http://www.kiss.com.tw/"
        Assert.Equal({"五月天", "倔強"}, Read(Of kissRadioParser)(url, "<p>現在播放<span>：<a href=""/artist"">五月天</a> - <a href=""/song"">倔強</a></span></p><p>即將播放<span>：x</span></p>", "utf-8"))
        ' When the next-up text comes before the now-playing text, the parser returns the DJ text
        ' and an empty second string instead of reading "y - z".
        Assert.Equal({"DJ Time", ""}, Read(Of kissRadioParser)(url, "<p>即將播放<span>：x</span></p><p>現在播放<span>：y - z</span></p>", "utf-8"))
        ' Nothing deletes the page, so the request fails and this parser returns its own failure
        ' text rather than the connecting pair that the other parsers give.
        Assert.Equal({"歌曲資訊取得失敗", ""}, Read(Of kissRadioParser)(url, Nothing))
    End Sub

    <Fact>
    Public Sub IcrtReadsTheMyDivLine()
        Const url As String = "http://www.icrt.com.tw/live/nowplaying.php"
        Assert.Equal({"Yellow - Coldplay", ""}, Read(Of ICRTparser)(url, "<div id=""myDiv"">" & vbLf & " Yellow - Coldplay </div><div>next</div>"))
        Assert.Equal({"發生錯誤", "無法取得電台資訊!"}, Read(Of ICRTparser)(url, "<div>nothing</div>"))
        ' A missing page gives a different pair from a page without the marker: the connecting
        ' text, not the error pair.
        Assert.Equal({"連接中", ""}, Read(Of ICRTparser)(url, Nothing))
    End Sub

    <Fact>
    Public Sub EClassicalReadsTheProgrammeBeforeTheHost()
        Const url As String = "http://www.e-classical.com.tw/prtasp/prtcalander/ProgSongList2.asp"
        Assert.Equal({"古典午茶", "莫札特"}, Read(Of e_classicaParser)(url, "<font>本時段節目:古典午茶</font><br>莫札特 主持人:小明"))
        ' Without the closing font tag the programme name cannot be cut out, so the error pair
        ' comes back even though the host text is present.
        Assert.Equal({"發生錯誤", "無法取得電台資訊!"}, Read(Of e_classicaParser)(url, "<font>本時段節目:古典午茶 主持人:小明"))
        Assert.Equal({"發生錯誤", "無法取得電台資訊!"}, Read(Of e_classicaParser)(url, "<font>今日節目</font>"))
        Assert.Equal({"連接中", ""}, Read(Of e_classicaParser)(url, Nothing))
    End Sub

    <Fact>
    Public Sub TsfJazzSplitsArtistAndTitle()
        Const url As String = "http://www.tsfjazz.com/getSongInformations.php"
        ' Only the first two fields of the pipe-separated reply are used, and the year is dropped.
        Assert.Equal({"Miles Davis", "So What"}, Read(Of tsfJazzParser)(url, "Miles Davis|So What|1959"))
        Assert.Equal({"發生錯誤", "無法取得電台資訊!"}, Read(Of tsfJazzParser)(url, "no song"))
        Assert.Equal({"連接中", ""}, Read(Of tsfJazzParser)(url, Nothing))
    End Sub

    <Fact>
    Public Sub IwantRadioReadsThePlayersMediaInfo()
        ' This parser fetches nothing. It reads Title and Author from the player's current media,
        ' so the test sets those values directly.
        Dim media As WMPLib.WMPMedia = TestProgram.Frame().axWindowsMediaPlayer1.currentMedia
        media.setItemInfo("Title", "小幸運")
        media.setItemInfo("Author", "田馥甄")
        Assert.Equal({"小幸運", "田馥甄"}, New iwantRadioParser().updateInfo())
        media.setItemInfo("Author", "")
        ' With an empty Author both strings come back empty, even though Title is still set.
        Assert.Equal({"", ""}, New iwantRadioParser().updateInfo())
    End Sub
End Class
