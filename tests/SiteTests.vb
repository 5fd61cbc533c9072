' Newest maps, search and ads through Form1, with the site stand-in as the HTTP proxy (stubs/site.sh).
Public Class SiteTests
    Implements IDisposable

    ' Pages fetched from the net are saved marked as coming from the Internet zone.
    Const InternetZone As String = "<!-- saved from url=(0014)about:internet -->" & vbCrLf

    <Fact>
    Sub NewestMapsPageHoldsTheNewestMapsUnderTheHeader()
        ' Deleting any earlier copy first makes Written wait for the file this start writes, not
        ' one left by another test.
        Forget("C:\WINDOWS\temp\最新地图.html")
        Dim main = StartMainForm()
        Dim page = Written("C:\WINDOWS\temp\最新地图.html")
        ' The saved page must begin with the Internet-zone marker followed by TextBox2's header.
        Assert.StartsWith(InternetZone & main.TextBox2.Text, page)
        Dim names = {"仙之侠道 Tower Edition", "三国争霸 6.0", "Tower Defense Classic", "冰封守卫战 2.1"}
        Dim places = names.Select(Function(n) page.IndexOf(">" & n & "</a>")).ToArray()
        Assert.DoesNotContain(-1, places)
        ' Comparing the positions with their sorted order proves the four names appear in the
        ' order listed; a missing name would give -1, which is ruled out just above.
        Assert.Equal(places.OrderBy(Function(i) i), places)
        Assert.DoesNotContain("Footman Frenzy", page)
    End Sub

    <Fact>
    Sub SearchWritesExactlyTheMatchingMapsAndCompletes()
        Dim main = StartMainForm()
        Assert.Equal({"Tower Defense Classic", "仙之侠道 Tower Edition"}, Search(main, "tower"))
        Assert.Empty(Search(main, "不存在的地图"))
    End Sub

    Private Function Search(ByVal main As Form1, ByVal keyword As String) As String()
        Forget("C:\WINDOWS\temp\地图下载.html")
        main.TextBox1.Text = keyword
        Assert.True(main.Button1.Enabled)
        main.Button1.PerformClick()
        Pump(Function() main.TextBox1.Text = "")
        Assert.Equal("     搜索完毕......", main.ToolStripStatusLabel1.Text)
        ' The button is expected to be enabled with a keyword typed and disabled once the search
        ' has emptied the box.
        Assert.False(main.Button1.Enabled)
        Dim page = Written("C:\WINDOWS\temp\地图下载.html")
        Assert.StartsWith(InternetZone & main.TextBox5.Text, page)
        Return Text.RegularExpressions.Regex.Matches(page, "<a href=""/Soft/\d+\.html"">([^<]*)</a>").Cast(Of Text.RegularExpressions.Match).Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    <Fact>
    Sub AdLinesRotateThePageTextsAtItsInterval()
        Dim main = StartMainForm()
        Dim lines = {main.LinkLabel1, main.LinkLabel2}
        Dim expected = {({"新图推荐：冰封守卫战", "Tower Defense Classic 更新", "三国争霸 6.0 上线", "欢迎投稿地图"}),
                        ({"每周地图排行", "Footman Frenzy 5.4", "仙之侠道 Tower Edition", "联系广告合作"})}
        Dim seen = {New List(Of String), New List(Of String)}
        Dim times = {New List(Of Date), New List(Of Date)}
        Pump(Function()
                 For i = 0 To 1
                     Dim text = lines(i).Text
                     If text <> "" AndAlso (seen(i).Count = 0 OrElse seen(i).Last() <> text) Then
                         seen(i).Add(text)
                         times(i).Add(Now)
                         ' Each new text must be centred in the form within a pixel: for a form
                         ' 800 wide and a label 200 wide, Left 300 gives 600 + 200 - 800 = 0.
                         Assert.InRange(lines(i).Left * 2 + lines(i).Width - main.Width, -1, 1)
                     End If
                 Next
                 Return seen(0).Count >= 6 AndAlso seen(1).Count >= 6
             End Function, 30)
        For i = 0 To 1
            Dim start = Array.IndexOf(expected(i), seen(i)(0))
            ' Rotation may start at any item, so the six sightings must follow the list cyclically
            ' from it; starting at index 3, they run 3, 0, 1, 2, 3, 0.
            Assert.Equal(Enumerable.Range(0, 6).Select(Function(k) expected(i)((start + k) Mod 4)), seen(i).Take(6))
            For k = 2 To 5
                ' Gaps are checked from the second one on, because the first text was caught at an
                ' unknown point in its period and its gap can be short.
                Assert.InRange((times(i)(k) - times(i)(k - 1)).TotalMilliseconds, 1500, 2600)
            Next
        Next
        Assert.Equal(2000, main.Timer2.Interval)
        Assert.Equal(2000, main.Timer3.Interval)
    End Sub

    <Fact>
    Sub AdClickHandsOnlyHttpLinksToTheOpener()
        ' A stand-in xdg-open first on PATH notes what it is handed.
        Dim folder = IO.Path.Combine(IO.Path.GetTempPath(), "opener-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Dim opened = IO.Path.Combine(folder, "opened.txt")
        IO.File.WriteAllText(IO.Path.Combine(folder, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" >> '" & opened & "'" & vbLf)
        Shell("chmod +x " & IO.Path.Combine(folder, "xdg-open"), AppWinStyle.Hide, True)
        Dim path = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", folder & ":" & path)
        Try
            Dim main = StartMainForm()
            ClickAd(main.LinkLabel1, "欢迎投稿地图")
            ClickAd(main.LinkLabel2, "联系广告合作")
            ClickAd(main.LinkLabel1, "新图推荐：冰封守卫战")
            Pump(Function() IO.File.Exists(opened))
            ' The extra half second lets any later hand-off reach the file before it is read, so a
            ' single line shows that only one address was handed over.
            Threading.Thread.Sleep(500)
            Assert.Equal({"http://war3.uuu9.com/Soft/102.html"}, IO.File.ReadAllLines(opened))
        Finally
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
    End Sub

    Private Sub ClickAd(ByVal line As LinkLabel, ByVal text As String)
        Pump(Function() line.Text = text, 15)
        ' Control.OnClick is protected, so it is called by reflection, raising Click as a real
        ' click would without moving the mouse.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(line, {EventArgs.Empty})
    End Sub

    <Fact>
    Sub GetStringCutsBetweenStartAndTheNextEnd()
        Dim form As New Form1
        ' The cut starts after the first "(" and ends at the next ")" after it, so the earlier ")"
        ' is skipped; with no start, or no end after it, the result is empty.
        Assert.Equal("c", form.GetString("a)b(c)d", "(", ")"))
        Assert.Equal("", form.GetString("a)b c)d", "(", ")"))
        Assert.Equal("", form.GetString("a)b(c d", "(", ")"))
        form.Dispose()
    End Sub

    <Fact>
    Sub LobDotCnReadsThePageByBodyAndByText()
        Dim form As New Form1
        Assert.Contains("<h1>三国争霸 6.0</h1>", form.LobDotCn("http://war3.uuu9.com/Soft/104.html", True))
        Assert.Contains("<h1>三国争霸 6.0</h1>", form.LobDotCn("http://war3.uuu9.com/Soft/104.html", False))
        form.Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CloseAll()
    End Sub
End Class
