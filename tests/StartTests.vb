Imports TimeAndOpenBroweser

Public Class StartTests
    <Fact>
    Public Sub StartListsStationsInOrderWithKissRadioSelectedAndTodaysDate()
        Dim frame As mainFrame = TestProgram.Frame()
        ' StartStations was captured once, before any test changed the box. It starts with the
        ' five updatable stations and then PTTRadio.
        Assert.Equal({"(可更新)KISSRADIO", "(可更新)ICRT", "(可更新)台北愛樂", "(可更新)網路銀河電台", "(可更新)TSFJazz", "PTTRadio"}, StartStations.Take(6).ToArray())
        ' Skipping 43 entries leaves exactly two, so the list holds 45 stations in all.
        Assert.Equal({"BBCRadio7", "BBCAsian-Network"}, StartStations.Skip(43).ToArray())
        Assert.Equal("(可更新)KISSRADIO", StartSelected)
        Assert.Equal("TimeRadio V5.8", OnUI(Function() frame.Text))
        ' The date boxes hold unpadded numbers, for example "3", not "03", for March.
        Assert.Equal(Date.Now.Year.ToString(), Text("textYear"))
        Assert.Equal(Date.Now.Month.ToString(), Text("textMonth"))
        Assert.Equal(Date.Now.Day.ToString(), Text("textDay"))
    End Sub

    <Theory>
    <InlineData("關於我ToolStripMenuItem", "關於我")>
    <InlineData("offerMenuItem", "捐助")>
    <InlineData("howToExportSetting", "如何匯入設定檔")>
    Public Sub HelpMenusOpenTheirWindows(ByVal menu As String, ByVal title As String)
        TestProgram.Frame()
        Click(menu)
        ' Only a visible window with the expected title counts, so a hidden form left from an
        ' earlier case cannot satisfy the check.
        Dim opened As Form = OnUI(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.Text = title AndAlso f.Visible))
        Assert.NotNull(opened)
        Assert.DoesNotContain("讀取TimeRadio設定檔", String.Concat(OnUI(Function() opened.Controls.Cast(Of Control)().Select(Function(c) c.Text).ToArray())))
        ' The window is closed so the next case of the theory finds only the form its own menu
        ' opened.
        OnUI(Sub() opened.Close())
    End Sub
End Class
