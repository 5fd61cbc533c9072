' Stand-in for the map site (war3.uuu9.com) and the ad page (maps.example): a small HTTP server on 127.0.0.1
' that the program reaches as its HTTP proxy (http_proxy=http://127.0.0.1:PORT), so no address in the program
' changes. Pages are built from maps.txt in the shapes the program cuts; war3.html is the ad page as it stands.
' It answers in Encoding.Default, the code page the program reads the site in.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Module Server
    Const Site As String = "http://war3.uuu9.com"

    Class Map
        Public Id, Day, Name, Intro, Extra As String
    End Class

    Private maps As List(Of Map)

    Sub Main(ByVal args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 18080)
        maps = (From line In File.ReadAllLines(Path.Combine(AppContext.BaseDirectory, "maps.txt"), Encoding.UTF8)
                Where line <> "" AndAlso Not line.StartsWith("#")
                Let f = line.Split(ControlChars.Tab)
                Select New Map With {.Id = f(0), .Day = f(1), .Name = f(2), .Intro = f(3), .Extra = f(4)}).ToList()
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("site stand-in on 127.0.0.1:" & port)
        Do
            Dim client = listener.AcceptTcpClient()
            Threading.Tasks.Task.Run(Sub() Answer(client))
        Loop
    End Sub

    Private Sub Answer(ByVal client As TcpClient)
        Using client
            Dim stream = client.GetStream()
            Dim reader As New StreamReader(stream, Encoding.ASCII)
            Dim request = reader.ReadLine()
            Dim host As String = ""
            Dim line = reader.ReadLine()
            Do While Not String.IsNullOrEmpty(line)
                If line.StartsWith("Host:", StringComparison.OrdinalIgnoreCase) Then host = line.Substring(5).Trim()
                line = reader.ReadLine()
            Loop
            If request Is Nothing Then Return
            ' The method in the request line is never looked at, so every request, HEAD included,
            ' gets the full page body, unlike HTTP, where a reply to HEAD carries none.
            Dim target = request.Split(" "c)(1)
            Dim url = If(target.StartsWith("http://"), New Uri(target), New Uri("http://" & host & target))
            Dim page = Route(url)
            Dim body = Encoding.Default.GetBytes(If(page, "<html><body>404</body></html>"))
            Dim head = Encoding.ASCII.GetBytes(If(page Is Nothing, "HTTP/1.1 404 Not Found", "HTTP/1.1 200 OK") & vbCrLf &
                "Content-Type: text/html" & vbCrLf & "Content-Length: " & body.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
            stream.Write(head, 0, head.Length)
            stream.Write(body, 0, body.Length)
        End Using
    End Sub

    ' The page for an address, or Nothing where there is none.
    Private Function Route(ByVal url As Uri) As String
        Dim p = url.AbsolutePath
        If url.Host = "maps.example" Then
            Return If(p = "/war3.html", File.ReadAllText(Path.Combine(AppContext.BaseDirectory, "war3.html"), Encoding.UTF8), Nothing)
        End If
        ' Though the program reaches it as its HTTP proxy, any host but these two gets a 404 here
        ' rather than being fetched from the net as a real proxy would.
        If url.Host <> "war3.uuu9.com" Then Return Nothing
        If p = "/" Then
            Dim newest = maps.OrderByDescending(Function(m) m.Day).Take(4)
            Return "<html><head><title>魔兽地图</title></head><body><div class=""box""><h3>官方最新地图</h3><ul class=""newslist"">" &
                String.Concat(newest.Select(Function(m) "<li><a href=""" & Site & "/Soft/" & m.Id & ".html"">" & m.Name & "</a> " & m.Day & "</li>")) &
                "</ul></div></body></html>"
        End If
        If p = "/Soft/Search.aspx" Then
            Dim keyword = Query(url.Query, "keyword").Trim()
            Dim found = maps.Where(Function(m) m.Name.IndexOf(keyword, StringComparison.OrdinalIgnoreCase) >= 0).ToList()
            Return "<html><body><div class=""list""><h2>下载列表</h2><ul>" &
                If(found.Count = 0, "<li>没有找到相关地图</li>", String.Concat(found.Select(Function(m) "<li><a href=""/Soft/" & m.Id & ".html"">" & m.Name & "</a> " & m.Day & "</li>"))) &
                "</ul></div><div class=""minbar"">共 " & found.Count & " 个</div></body></html>"
        End If
        Dim map = maps.FirstOrDefault(Function(m) p = "/Soft/" & m.Id & ".html" OrElse p = "/Soft/Down/" & m.Id & ".html")
        If map Is Nothing Then Return Nothing
        If p.StartsWith("/Soft/Down/") Then
            Return "<html><body><h4>" & map.Name & " 下载地址</h4><ul><li><a href=""" & Site & "/Files/" & map.Id & ".zip"">电信下载</a></li></ul></body></html>"
        End If
        Return "<html><head><title>" & map.Name & "</title></head><body><div class=""content""><h1>" & map.Name & "</h1><p>更新日期：" & map.Day & "</p><p>" & map.Intro & "</p></div>" &
            "<div class=""m-10 cl""><p>&nbsp;</p><p>" & map.Extra & "</p></div>" &
            "<iframe marginheight=""0"" id=""iframe"" src=""" & Site & "/Soft/Down/" & map.Id & ".html"" frameborder=""0""></iframe></body></html>"
    End Function

    Private Function Query(ByVal q As String, ByVal name As String) As String
        For Each pair In q.TrimStart("?"c).Split("&"c)
            Dim kv = pair.Split("="c)
            If kv(0) = name AndAlso kv.Length > 1 Then Return Uri.UnescapeDataString(kv(1).Replace("+", " "))
        Next
        Return ""
    End Function
End Module
