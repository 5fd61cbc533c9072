' A map's intro and download address, chosen from the newest list and from a search result.
Public Class IntroTests
    Implements IDisposable

    ''' <summary>
    ''' Status-bar text once a map's pages have loaded; its leading spaces belong to it, since the
    ''' whole text is compared.
    ''' </summary>
    Const Loaded As String = "     载入完毕......"

    <Fact>
    Sub ClickOnNewestMapShowsItsIntroAndDownloadAddress()
        Dim main = StartMainForm()
        ClickLink(main.WebBrowser4, "仙之侠道 Tower Edition")
        Pump(Function() main.ToolStripStatusLabel1.Text = Loaded)
        Assert.Equal("http://war3.uuu9.com/Soft/105.html", main.TextBox3.Text)
        AssertIntro(main, "105", "修仙闯关的塔防版本，五十关后有隐藏首领。", "支持一至四人合作。", "仙之侠道 Tower Edition 下载地址")
    End Sub

    <Fact>
    Sub ClickOnSearchResultShowsItsIntroAndDownloadAddress()
        Dim main = StartMainForm()
        main.TextBox1.Text = "三国"
        main.Button1.PerformClick()
        ' The test waits for the search box to empty before it looks for the result link in
        ' WebBrowser6.
        Pump(Function() main.TextBox1.Text = "")
        ClickLink(main.WebBrowser6, "三国争霸 6.0")
        Pump(Function() main.ToolStripStatusLabel1.Text = Loaded)
        Assert.Equal("http://war3.uuu9.com/Soft/104.html", main.TextBox6.Text)
        AssertIntro(main, "104", "选择蜀魏吴三方之一，攻城略地，统一天下。", "平衡了骑兵与弓兵的属性。", "三国争霸 6.0 下载地址")
    End Sub

    <Fact>
    Sub DownloadAddressWindowOpensAndFollowsTheNextMap()
        Dim main = StartMainForm()
        ClickLink(main.WebBrowser4, "仙之侠道 Tower Edition")
        Dim window = 魔兽地图下载工具.My.MyProject.Forms.Form2
        Pump(Function() window.Visible AndAlso window.WebBrowser1.Text.Contains("仙之侠道 Tower Edition 下载地址"))
        Assert.Equal("http://war3.uuu9.com/Soft/Down/105.html", window.WebBrowser1.Url.AbsoluteUri)
        ClickLink(main.WebBrowser4, "三国争霸 6.0")
        Pump(Function() window.WebBrowser1.Text.Contains("三国争霸 6.0 下载地址"))
        Assert.Equal("http://war3.uuu9.com/Soft/Down/104.html", window.WebBrowser1.Url.AbsoluteUri)
        ' The second map reuses the same default Form2 instance rather than opening a new window.
        Assert.Same(window, 魔兽地图下载工具.My.MyProject.Forms.Form2)
    End Sub

    Private Sub AssertIntro(ByVal main As Form1, ByVal id As String, ByVal intro As String, ByVal extra As String, ByVal downloadTitle As String)
        ' Only the intro is waited for; the WebBrowser5 checks that follow take its download page
        ' as loaded by then.
        Pump(Function() main.WebBrowser2.Text.Contains(intro))
        Assert.Contains(extra, main.WebBrowser2.Text)
        Assert.True(main.WebBrowser2.Visible)
        Assert.Equal("http://war3.uuu9.com/Soft/Down/" & id & ".html", main.TextBox4.Text)
        Assert.Equal(main.TextBox4.Text, main.WebBrowser5.Url.AbsoluteUri)
        Assert.Contains(downloadTitle, main.WebBrowser5.Text)
        Assert.True(main.WebBrowser5.Visible)
    End Sub

    ''' <summary>
    ''' xUnit makes a new instance for each test and disposes it afterwards, so each test starts
    ''' with no forms open and a fresh default Form1.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class
