''' <summary>
''' Starts the main form as the program does and checks its captions, resources and menus, then
''' opens the about window from its menu and checks its labels. xUnit makes a fresh instance for
''' each test and calls Dispose after it, so every open form is closed before the next test begins.
''' </summary>
Public Class StartTests
    Implements IDisposable

    <Fact>
    Sub MainFormLoadsWithResourcesAndControls()
        Dim main = StartMainForm()
        Assert.Equal("魔兽地图下载工具", main.Text)
        Assert.NotNull(main.Icon)
        Assert.NotNull(main.PictureBox3.Image)
        Assert.Equal("<base target=""_blank"">", main.TextBox5.Text)
        Assert.Equal("<base target=""_blank""><ul class=""newslist"">", main.TextBox2.Text)
        Assert.Equal({"官方最新地图", "地图简介", "搜索结果", "地图下载地址"}, {main.GroupBox1.Text, main.GroupBox2.Text, main.GroupBox3.Text, main.GroupBox4.Text})
        Assert.Equal({"程序(&F)", "关于(&G)"}, {main.MenuStrip1.Items(0).Text, main.MenuStrip1.Items(1).Text})
        Assert.True(main.TextBox1.Visible)
        Assert.False(main.Button1.Enabled)
    End Sub

    <Fact>
    Sub AboutMenuOpensAboutBox()
        Dim main = StartMainForm()
        main.关于GToolStripMenuItem.PerformClick()
        Dim about = 魔兽地图下载工具.My.MyProject.Forms.AboutBox2
        ' Pumps messages until the about window is visible, failing after Pump's twenty-second
        ' time-out.
        Pump(Function() about.Visible)
        Assert.Equal("魔兽地图下载工具", about.LabelProductName.Text)
        Assert.Equal("Copyright © 2026", about.LabelCopyright.Text)
        Assert.Equal("版本 1.0.0.0", about.LabelVersion.Text)
        about.OKButton.PerformClick()
        ' After OK, the window must leave the screen, again within Pump's time-out.
        Pump(Function() Not about.Visible)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class
