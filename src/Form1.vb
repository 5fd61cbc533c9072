Imports System.Windows.Forms
Imports System.Threading
Imports Sunisoft.IrisSkin
Public Class Form1
    ''' <summary>
    ''' Skin engine from the IrisSkin library; Form1_Load sets the skin file it uses.
    ''' </summary>
    Dim m_SkinEngine As New SkinEngine
    ''' <summary>
    ''' LobDotCn does a blocking GET through the COM XMLHttp object and returns the body as text.
    ''' With IsGb2312 it decodes the raw bytes with the system ANSI code page (Encoding.Default);
    ''' otherwise it returns ResponseText. Because of On Error Resume Next, a bad URL or network
    ''' error does not throw: the result is whatever was assigned before the failure, which is
    ''' Nothing if no assignment was reached.
    ''' </summary>
    Function LobDotCn(ByVal url_Link As String, ByVal IsGb2312 As Boolean) As String '返回Url信息
        On Error Resume Next
        Application.DoEvents()
        Dim Request
        Request = CreateObject("Microsoft.XMLHttp")
        With Request
            ' The third argument False makes Send wait for the whole response before returning.
            .Open("GET", url_Link, False)
            .Send()
            If IsGb2312 Then
                LobDotCn = System.Text.Encoding.Default.GetString(.ResponseBody)
            Else
                LobDotCn = .ResponseText
            End If
        End With
        Request = Nothing
    End Function
    ''' <summary>
    ''' Returns the text between the first StartString and the next EndString after it, or "" if
    ''' either is missing. Example: "a(12)b" with "(" and ")" gives p1 = 2, p2 = InStr(3, …) = 5,
    ''' and Mid(s, 3, 5 - 2 - 1) = "12". A Nothing source gives p1 = 0, so the result is "".
    ''' </summary>
    Function GetString(ByVal SourceString As String, ByVal StartString As String, ByVal EndString As String) As String '截取字符串
        Application.DoEvents()
        Dim p1 As Integer
        Dim p2 As Integer
        p1 = InStr(SourceString, StartString)
        p2 = InStr(p1 + Len(StartString), SourceString, EndString)
        If Not p1 = 0 And Not p2 = 0 Then
            GetString = Mid(SourceString, p1 + Len(StartString), p2 - p1 - Len(StartString))
        Else
            GetString = ""
        End If
    End Function
    ''' <summary>
    ''' These fields hold raw page text and the fragments cut from it. Worker threads and UI
    ''' callbacks both read and write them.
    ''' </summary>
    Dim 最新地图变量 As String
    Dim 最新地图变量2 As String
    Dim 地图简介 As String
    Dim 地图简介2 As String
    Dim 地图简介3 As String
    Dim 地图下载 As String
    Dim 地图下载2 As String
    Dim 广告页 As String
    ''' <summary>
    ''' The ad switch interval in seconds, kept as text. Timer2 parses it.
    ''' </summary>
    Dim 广告切换时间 As String
    Dim 广告1文字 As String
    Dim 广告1链接 As String
    Dim 广告2文字 As String
    Dim 广告2链接 As String
    ''' <summary>
    ''' The ad slot counters are strings used as numbers. Nothing converts to 0, so the first tick
    ''' shows slot 0, and "+ 1" stores the next index back as text.
    ''' </summary>
    Dim 广告1序号 As String
    Dim 广告2序号 As String
    ''' <summary>
    ''' Hand-off flag between WebBrowser7 and Timer1: 0 at start, 2 when a search result page has
    ''' finished loading, and 1 once Timer1 has started the worker for it.
    ''' </summary>
    Dim 搜索简介状态 As String
    '网上取来的网页存为本地文件后,仍按 Internet 区域打开
    Const 网页区域标记 As String = "<!-- saved from url=(0014)about:internet -->" + vbCrLf
    '取页的线程一次一个,免得互相改写上面的变量
    Dim 取页锁 As New Object
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        搜索简介状态 = 0
        ' Turns off the cross-thread check, so worker threads can read TextBox values outside
        ' Invoke without an exception.
        CheckForIllegalCrossThreadCalls = False
        '皮肤文件名
        m_SkinEngine.SkinFile = "elsario.ssk"
        ' Fetching the front page runs on its own thread so the form shows while the network calls
        ' block.
        Dim thr1 As [Thread] = New [Thread](AddressOf 最新地图)
        thr1.Start()
    End Sub
    ''' <summary>
    ''' Downloads the ad page (read later by Timer2 and Timer3) and the front page. It cuts the
    ''' block between the first "&lt;/h3&gt;" and the next "&lt;/div&gt;", writes it to a temp file
    ''' and shows it in WebBrowser4. Any exception is swallowed, which leaves the browser hidden.
    ''' </summary>
    Private Sub 最新地图()
        Try
            广告页 = LobDotCn("http://maps.example/war3.html", True)
            最新地图变量 = LobDotCn("http://war3.uuu9.com/", True)
            最新地图变量2 = GetString(最新地图变量, "</h3>", "</div>")
            ' Invoke runs the file write and the control changes on the UI thread and blocks this
            ' worker until they finish.
            Invoke(New MethodInvoker(Sub()
                最新地图变量2 = Replace(最新地图变量2, "<ul class=""newslist"">", TextBox2.Text)
                ' False overwrites the file. The marker line in front makes the local file open as
                ' Internet content.
                My.Computer.FileSystem.WriteAllText("C:\WINDOWS\temp\最新地图.html", 网页区域标记 + 最新地图变量2, False)
                WebBrowser4.Navigate("C:\WINDOWS\temp\最新地图.html")
                WebBrowser4.Visible = True
                PictureBox2.Visible = True
                ToolStripStatusLabel1.Text = "     等待中......"
            End Sub))
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' End stops the process at once, without the usual form closing sequence.
    ''' </summary>
    Private Sub 退出QToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出QToolStripMenuItem.Click
        End
    End Sub

    ''' <summary>
    ''' Fetches the map page whose URL is in TextBox3. It builds a local page from TextBox5's text,
    ''' the content block and the first paragraph after the empty one, and shows it in WebBrowser2.
    ''' The iframe src goes into TextBox4, and WebBrowser5 is sent there;
    ''' WebBrowser5_DocumentCompleted carries on from that load.
    ''' </summary>
    Private Sub 最新地图_简介()
        ' The lock serializes this with 地图下载_搜索 and 最新地图_简介3, which share the page fields and temp
        ' files.
        SyncLock 取页锁
            Try
                地图简介 = LobDotCn(TextBox3.Text, True)
                Invoke(New MethodInvoker(Sub()
                    地图简介2 = GetString(地图简介, "<div class=""content"">", "<div class=""m-10 cl"">")
                    地图简介2 = TextBox5.Text + 地图简介2
                    地图简介3 = GetString(地图简介, "<p>&nbsp;</p>", "</p>")
                    TextBox4.Text = GetString(地图简介, "<iframe marginheight=""0"" id=""iframe"" src=""", """")
                    My.Computer.FileSystem.WriteAllText("C:\WINDOWS\temp\地图简介.html", 网页区域标记 + 地图简介2 + 地图简介3, False)
                    WebBrowser2.Navigate("C:\WINDOWS\temp\地图简介.html")
                    WebBrowser2.Visible = True
                    PictureBox5.Visible = True
                    Label3.Visible = True
                    PictureBox2.Visible = False
                    ToolStripStatusLabel1.Text = "     正在载入下载地址......"
                    WebBrowser5.Navigate(TextBox4.Text)
                End Sub))
            Catch
                ' On any exception the whole sequence is retried once, writing to 地图简介2.html
                ' instead. A second failure is swallowed.
                Try
                    地图简介 = LobDotCn(TextBox3.Text, True)
                    Invoke(New MethodInvoker(Sub()
                        地图简介2 = GetString(地图简介, "<div class=""content"">", "<div class=""m-10 cl"">")
                        地图简介2 = TextBox5.Text + 地图简介2
                        地图简介3 = GetString(地图简介, "<p>&nbsp;</p>", "</p>")
                        TextBox4.Text = GetString(地图简介, "<iframe marginheight=""0"" id=""iframe"" src=""", """")
                        My.Computer.FileSystem.WriteAllText("C:\WINDOWS\temp\地图简介2.html", 网页区域标记 + 地图简介2 + 地图简介3, False)
                        WebBrowser2.Navigate("C:\WINDOWS\temp\地图简介2.html")
                        WebBrowser2.Visible = True
                        PictureBox5.Visible = True
                        Label3.Visible = True
                        PictureBox2.Visible = False
                        ToolStripStatusLabel1.Text = "     正在载入下载地址......"
                        WebBrowser5.Navigate(TextBox4.Text)
                    End Sub))
                Catch
                End Try
            End Try
        End SyncLock
    End Sub
    ''' <summary>
    ''' DocumentCompleted can fire once per frame, so several workers may start for one page. The
    ''' lock makes them run one at a time.
    ''' </summary>
    Private Sub WebBrowser3_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser3.DocumentCompleted
        Try
            TextBox3.Text = Convert.ToString(WebBrowser3.Url)
            ToolStripStatusLabel1.Text = "     正在分析下载地址......"
            Dim thr2 As [Thread] = New [Thread](AddressOf 最新地图_简介)
            thr2.Start()
        Catch
        End Try

    End Sub

    Private Sub WebBrowser2_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser2.DocumentCompleted
        WebBrowser4.Visible = True
        WebBrowser2.Visible = True
    End Sub

    ''' <summary>
    ''' Cancels the popup and loads the clicked link in WebBrowser3 instead. The link is read
    ''' late-bound from the browser's StatusText, which holds the hovered URL.
    ''' </summary>
    Private Sub WebBrowser4_NewWindow_1(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser4.NewWindow
        Try
            e.Cancel = True
            WebBrowser4.Visible = False
            WebBrowser3.Navigate(sender.StatusText)
            WebBrowser2.Visible = False
            Dim thr4 As [Thread] = New [Thread](AddressOf 最新地图_简介2)
            thr4.Start()
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Does no network work. It only switches the panels to the loading state through Invoke.
    ''' </summary>
    Private Sub 最新地图_简介2()
        Try
            Invoke(New MethodInvoker(Sub()
                PictureBox2.Visible = False
                PictureBox4.Visible = True
                Label2.Visible = True
                WebBrowser2.Visible = False
                Label1.Visible = False
                PictureBox3.Visible = False
                WebBrowser5.Visible = False
                ToolStripStatusLabel1.Text = "     正在载入页面,获取URL......"
            End Sub))
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' The download page has loaded. If Form2 is already open, its browser is re-pointed at the new
    ''' address; otherwise Show opens it.
    ''' </summary>
    Private Sub WebBrowser5_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser5.DocumentCompleted
        Try
            PictureBox2.Visible = True
            PictureBox5.Visible = False
            Label3.Visible = False
            WebBrowser5.Visible = True
            ToolStripStatusLabel1.Text = "     载入完毕......"
            If Form2.Visible Then Form2.WebBrowser1.Navigate(TextBox4.Text)
            Form2.Show()
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Hides the result panels and runs the search on a worker thread.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Label2.Visible = False
        PictureBox4.Visible = False
        PictureBox2.Visible = False
        WebBrowser2.Visible = False
        WebBrowser5.Visible = False
        Dim thr3 As [Thread] = New [Thread](AddressOf 地图下载_搜索)
        thr3.Start()
    End Sub
    Private Sub 地图下载_搜索()
        SyncLock 取页锁
            ' BeginInvoke queues the status text without waiting, so the download starts at once.
            BeginInvoke(New MethodInvoker(Sub() ToolStripStatusLabel1.Text = "     正在进行搜索,请稍后......"))
            地图下载 = LobDotCn("http://war3.uuu9.com/Soft/Search.aspx?radiobutton=radiobutton&keyword=" + System.Web.HttpUtility.UrlEncode(TextBox1.Text, System.Text.Encoding.Default), True)
            ' Cuts the results block and prefixes TextBox5's text. It then shows the block in
            ' WebBrowser6, whose DocumentCompleted ends the search.
            Invoke(New MethodInvoker(Sub()
                地图下载2 = GetString(地图下载, "下载列表</h2>", "<div class=""minbar"">")
                地图下载2 = TextBox5.Text + 地图下载2
                My.Computer.FileSystem.WriteAllText("C:\WINDOWS\temp\地图下载.html", 网页区域标记 + 地图下载2, False)
                WebBrowser6.Navigate("C:\WINDOWS\temp\地图下载.html")
            End Sub))
        End SyncLock
    End Sub

    ''' <summary>
    ''' The search button is enabled only while the keyword box has text.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        If TextBox1.Text = "" Then
            Button1.Enabled = False
        Else
            Button1.Enabled = True
        End If
    End Sub

    Private Sub WebBrowser6_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser6.DocumentCompleted
        ToolStripStatusLabel1.Text = "     搜索完毕......"
        PictureBox2.Visible = True
        WebBrowser6.Visible = True
        ' Clearing the box fires TextChanged, which disables Button1 until a new keyword is typed.
        TextBox1.Text = ""
    End Sub

    ''' <summary>
    ''' Same popup rerouting as WebBrowser4, but into WebBrowser7, whose load hands the URL to
    ''' Timer1.
    ''' </summary>
    Private Sub WebBrowser6_NewWindow(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles WebBrowser6.NewWindow
        Try
            e.Cancel = True
            WebBrowser7.Navigate(sender.StatusText)
            WebBrowser5.Visible = False
            PictureBox2.Visible = False
            ToolStripStatusLabel1.Text = "     正在载入......"
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Same extraction as 最新地图_简介, but for the search result URL in TextBox6 and with no retry.
    ''' Timer1 starts it.
    ''' </summary>
    Private Sub 最新地图_简介3()
        SyncLock 取页锁
            地图简介 = LobDotCn(TextBox6.Text, True)
            Invoke(New MethodInvoker(Sub()
                地图简介2 = GetString(地图简介, "<div class=""content"">", "<div class=""m-10 cl"">")
                地图简介2 = TextBox5.Text + 地图简介2
                地图简介3 = GetString(地图简介, "<p>&nbsp;</p>", "</p>")
                TextBox4.Text = GetString(地图简介, "<iframe marginheight=""0"" id=""iframe"" src=""", """")
                My.Computer.FileSystem.WriteAllText("C:\WINDOWS\temp\地图简介.html", 网页区域标记 + 地图简介2 + 地图简介3, False)
                WebBrowser2.Navigate("C:\WINDOWS\temp\地图简介.html")
                WebBrowser2.Visible = True
                PictureBox5.Visible = True
                Label3.Visible = True
                PictureBox2.Visible = False
                ToolStripStatusLabel1.Text = "     正在载入下载地址......"
                WebBrowser5.Navigate(TextBox4.Text)
            End Sub))
        End SyncLock
    End Sub

    Private Sub WebBrowser7_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser7.DocumentCompleted
        Try
            TextBox6.Text = Convert.ToString(WebBrowser7.Url)
            TextBox6.Text = Replace(TextBox6.Text, "file:///C:", "http://war3.uuu9.com")
            搜索简介状态 = 2
        Catch
        End Try
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Polls the flag set by WebBrowser7. Setting it to 1 right after the start means each
        ' completed load launches only one worker.
        If 搜索简介状态 = 2 Then
            Dim thr5 As [Thread] = New [Thread](AddressOf 最新地图_简介3)
            thr5.Start()
            搜索简介状态 = 1
        End If
    End Sub

    Private Sub TextBox1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyUp
        ' Enter runs the same path as clicking Button1.
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub 关于GToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于GToolStripMenuItem.Click
        AboutBox2.Show()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        广告切换时间 = GetString(广告页, "广告切换时间(", ")")
        Try
            Timer2.Interval = 广告切换时间 * 1000
            Timer3.Interval = 广告切换时间 * 1000
        Catch
        End Try
        ' The slot index cycles 0 to 3, with each value picking one ad text/link pair from the ad
        ' page.
        If 广告1序号 = 4 Then
            广告1序号 = 0
        End If
        If 广告1序号 = 0 Then
            广告1文字 = GetString(广告页, "广告1-1文字(", ")")
            广告1链接 = GetString(广告页, "广告1-1链接(", ")")
            LinkLabel1.Text = 广告1文字
            ' Centers the label. For example, a form width of 400 and a label width of 120 give
            ' Left = 140.
            LinkLabel1.Left = ((Me.Width - LinkLabel1.Width) / 2)
        End If
        If 广告1序号 = 1 Then
            广告1文字 = GetString(广告页, "广告1-2文字(", ")")
            广告1链接 = GetString(广告页, "广告1-2链接(", ")")
            LinkLabel1.Text = 广告1文字
            LinkLabel1.Left = ((Me.Width - LinkLabel1.Width) / 2)
        End If
        If 广告1序号 = 2 Then
            广告1文字 = GetString(广告页, "广告1-3文字(", ")")
            广告1链接 = GetString(广告页, "广告1-3链接(", ")")
            LinkLabel1.Text = 广告1文字
            LinkLabel1.Left = ((Me.Width - LinkLabel1.Width) / 2)
        End If
        If 广告1序号 = 3 Then
            广告1文字 = GetString(广告页, "广告1-4文字(", ")")
            广告1链接 = GetString(广告页, "广告1-4链接(", ")")
            LinkLabel1.Text = 广告1文字
            LinkLabel1.Left = ((Me.Width - LinkLabel1.Width) / 2)
        End If
        广告1序号 = 广告1序号 + 1
    End Sub

    ''' <summary>
    ''' Rotates the second ad slot in the same way. Its interval is set only by Timer2.
    ''' </summary>
    Private Sub Timer3_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        If 广告2序号 = 4 Then
            广告2序号 = 0
        End If
        If 广告2序号 = 0 Then
            广告2文字 = GetString(广告页, "广告2-1文字(", ")")
            广告2链接 = GetString(广告页, "广告2-1链接(", ")")
            LinkLabel2.Text = 广告2文字
            LinkLabel2.Left = (Me.Width - LinkLabel2.Width) / 2
        End If
        If 广告2序号 = 1 Then
            广告2文字 = GetString(广告页, "广告2-2文字(", ")")
            广告2链接 = GetString(广告页, "广告2-2链接(", ")")
            LinkLabel2.Text = 广告2文字
            LinkLabel2.Left = (Me.Width - LinkLabel2.Width) / 2
        End If
        If 广告2序号 = 2 Then
            广告2文字 = GetString(广告页, "广告2-3文字(", ")")
            广告2链接 = GetString(广告页, "广告2-3链接(", ")")
            LinkLabel2.Text = 广告2文字
            LinkLabel2.Left = (Me.Width - LinkLabel2.Width) / 2
        End If
        If 广告2序号 = 3 Then
            广告2文字 = GetString(广告页, "广告2-4文字(", ")")
            广告2链接 = GetString(广告页, "广告2-4链接(", ")")
            LinkLabel2.Text = 广告2文字
            LinkLabel2.Left = (Me.Width - LinkLabel2.Width) / 2
        End If
        广告2序号 = 广告2序号 + 1
    End Sub

    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        打开广告链接(广告1链接)
    End Sub

    Private Sub LinkLabel2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel2.Click
        打开广告链接(广告2链接)
    End Sub

    ''' <summary>
    ''' Opens an ad link only if it holds an absolute http or https URI. Text before the first
    ''' "http" (any case) is dropped and spaces are trimmed. Anything that fails to parse or has
    ''' another scheme is ignored.
    ''' </summary>
    Private Sub 打开广告链接(ByVal 链接 As String)
        If String.IsNullOrEmpty(链接) Then Return
        Dim 位置 As Integer = 链接.IndexOf("http", StringComparison.OrdinalIgnoreCase)
        If 位置 < 0 Then Return
        Dim 地址 As Uri = Nothing
        If Uri.TryCreate(链接.Substring(位置).Trim(), UriKind.Absolute, 地址) AndAlso (地址.Scheme = Uri.UriSchemeHttp OrElse 地址.Scheme = Uri.UriSchemeHttps) Then
            ' Process.Start with a URL opens it in the system's default handler.
            System.Diagnostics.Process.Start(地址.AbsoluteUri)
        End If
    End Sub
End Class
