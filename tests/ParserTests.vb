Imports TimeRadio.WebParser

Public Class ParserTests
    Public Sub New()
        TestProgram.Frame()
    End Sub

    <Fact>
    Public Sub KissRadioReadsTheNowPlayingSpan()
        Const url As String = "http://www.kiss.com.tw/"
        Serve(url, "<p>現在播放<span>：<a href=""/artist"">五月天</a> - <a href=""/song"">倔強</a></span></p><p>即將播放<span>：x</span></p>")
        Assert.Equal({"五月天", "倔強"}, New kissRadioParser().updateInfo())
        Serve(url, "<p>即將播放<span>：x</span></p><p>現在播放<span>：y - z</span></p>")
        Assert.Equal({"DJ Time", ""}, New kissRadioParser().updateInfo())
        Serve(url, Nothing)
        Assert.Equal({"歌曲資訊取得失敗", ""}, New kissRadioParser().updateInfo())
    End Sub

    <Fact>
    Public Sub IcrtReadsTheMyDivLine()
        Const url As String = "http://www.icrt.com.tw/live/nowplaying.php"
        Serve(url, "<div id=""myDiv"">" & vbLf & " Yellow - Coldplay </div><div>next</div>", "big5")
        Assert.Equal({"Yellow - Coldplay", ""}, New ICRTparser().updateInfo())
        Serve(url, "<div>nothing</div>", "big5")
        Assert.Equal({"發生錯誤", "無法取得電台資訊!"}, New ICRTparser().updateInfo())
        Serve(url, Nothing)
        Assert.Equal({"連接中", ""}, New ICRTparser().updateInfo())
    End Sub

    <Fact>
    Public Sub EClassicalReadsTheProgrammeBeforeTheHost()
        Const url As String = "http://www.e-classical.com.tw/prtasp/prtcalander/ProgSongList2.asp"
        Serve(url, "<font>本時段節目:古典午茶</font><br>莫札特 主持人:小明", "big5")
        Assert.Equal({"古典午茶", "莫札特"}, New e_classicaParser().updateInfo())
        Serve(url, "<font>本時段節目:古典午茶 主持人:小明", "big5")
        Assert.Equal({"發生錯誤", "無法取得電台資訊!"}, New e_classicaParser().updateInfo())
        Serve(url, "<font>今日節目</font>", "big5")
        Assert.Equal({"發生錯誤", "無法取得電台資訊!"}, New e_classicaParser().updateInfo())
        Serve(url, Nothing)
        Assert.Equal({"連接中", ""}, New e_classicaParser().updateInfo())
    End Sub

    <Fact>
    Public Sub TsfJazzSplitsArtistAndTitle()
        Const url As String = "http://www.tsfjazz.com/getSongInformations.php"
        Serve(url, "Miles Davis|So What|1959", "big5")
        Assert.Equal({"Miles Davis", "So What"}, New tsfJazzParser().updateInfo())
        Serve(url, "no song", "big5")
        Assert.Equal({"發生錯誤", "無法取得電台資訊!"}, New tsfJazzParser().updateInfo())
        Serve(url, Nothing)
        Assert.Equal({"連接中", ""}, New tsfJazzParser().updateInfo())
    End Sub

    <Fact>
    Public Sub IwantRadioReadsThePlayersMediaInfo()
        Dim media As WMPLib.WMPMedia = TestProgram.Frame().axWindowsMediaPlayer1.currentMedia
        media.setItemInfo("Title", "小幸運")
        media.setItemInfo("Author", "田馥甄")
        Assert.Equal({"小幸運", "田馥甄"}, New iwantRadioParser().updateInfo())
        media.setItemInfo("Author", "")
        Assert.Equal({"", ""}, New iwantRadioParser().updateInfo())
    End Sub
End Class
