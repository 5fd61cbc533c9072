' Stand-in for the IE renderer behind WebBrowser, which Mono has no engine for here; compiled in only off Windows,
' where Visual Basic binds this source type before the framework's. It loads a local path or an http address
' (through the default proxy) on a thread of its own, shows the page's text with its links clickable, and raises
' DocumentCompleted on the thread that made it once loaded, also when loading fails. A link click sets StatusText
' to the link's absolute address and raises NewWindow; unless that is cancelled, it navigates there. Like the
' control it stands for, it refuses a Navigate from any thread but the one that made it.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace Global.System.Windows.Forms
    Public Class WebBrowser
        Inherits LinkLabel

        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler
        Public Event NewWindow As CancelEventHandler

        Public Property IsWebBrowserContextMenuEnabled As Boolean = True
        Public Property ScrollBarsEnabled As Boolean = True
        Public Property ScriptErrorsSuppressed As Boolean

        Private ReadOnly 界面 As Threading.SynchronizationContext = If(Threading.SynchronizationContext.Current, New Threading.SynchronizationContext)
        Private ReadOnly 界面线程 As Integer = Threading.Thread.CurrentThread.ManagedThreadId
        Private 地址 As Uri
        Private 状态 As String = ""

        Public Sub New()
            UseMnemonic = False
            Text = " "
        End Sub

        Public Property Url As Uri
            Get
                Return 地址
            End Get
            Set(ByVal value As Uri)
                If value IsNot Nothing Then Navigate(value.OriginalString)
            End Set
        End Property

        Public ReadOnly Property StatusText As String
            Get
                Return 状态
            End Get
        End Property

        Public Sub Navigate(ByVal urlString As String)
            If Threading.Thread.CurrentThread.ManagedThreadId <> 界面线程 Then Throw New InvalidOperationException("WebBrowser used from a thread other than the one that made it")
            ' A thread of its own: a blocking load on a pool thread can starve the pool that completes it under Mono.
            Dim loader As New Threading.Thread(Sub() Load(urlString.Trim())) With {.IsBackground = True}
            loader.Start()
        End Sub

        Private Sub Load(ByVal address As String)
            Dim uri As Uri = Nothing
            Dim page As String = ""
            Try
                uri = New Uri(address)
                Dim bytes As Byte()
                If uri.IsFile Then
                    bytes = IO.File.ReadAllBytes(If(address.Contains("://"), uri.LocalPath, address))
                Else
                    Using client As New Net.WebClient
                        bytes = client.DownloadData(uri)
                    End Using
                End If
                page = New IO.StreamReader(New IO.MemoryStream(bytes), Global.System.Text.Encoding.Default, True).ReadToEnd()
            Catch
            End Try
            界面.Post(Sub() 显示(uri, page), Nothing)
        End Sub

        ' The page's text with a line for each block, its links clickable; comments, the head, scripts and styles are left out.
        ' Mono's LinkLabel fails on a mouse move or focus change while its text is empty or its links changed under
        ' the focus, so the text is never empty and the focus leaves before the links change.
        Private Sub 显示(ByVal uri As Uri, ByVal page As String)
            If IsDisposed Then Return
            地址 = uri
            If Focused Then FindForm().ActiveControl = Nothing
            page = Regex.Replace(page, "<!--.*?-->\s*|<(head|script|style)\b.*?</\1>", "", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
            Dim shown As New Global.System.Text.StringBuilder
            Dim links As New List(Of LinkArea)
            Dim targets As New List(Of String)
            For Each part As Match In Regex.Matches(page, "<a\b[^>]*?href\s*=\s*[""']([^""']*)[""'][^>]*>(.*?)</a>|<(/?)(\w+)[^>]*>|[^<]+", RegexOptions.Singleline Or RegexOptions.IgnoreCase)
                If part.Groups(1).Success Then
                    Dim label = Net.WebUtility.HtmlDecode(Regex.Replace(part.Groups(2).Value, "<[^>]*>", ""))
                    If label <> "" AndAlso uri IsNot Nothing Then
                        links.Add(New LinkArea(shown.Length, label.Length))
                        targets.Add(New Uri(uri, Net.WebUtility.HtmlDecode(part.Groups(1).Value)).AbsoluteUri)
                    End If
                    shown.Append(label)
                ElseIf part.Groups(4).Success Then
                    If Regex.IsMatch(part.Groups(4).Value, "^(br|p|div|li|ul|h\d|tr|table)$", RegexOptions.IgnoreCase) AndAlso shown.Length > 0 AndAlso shown(shown.Length - 1) <> vbLf Then shown.Append(vbLf)
                Else
                    shown.Append(Net.WebUtility.HtmlDecode(Regex.Replace(part.Value, "\s+", " ")))
                End If
            Next
            Text = If(shown.Length = 0, " ", shown.ToString())
            Me.Links.Clear()
            For i = 0 To links.Count - 1
                Me.Links.Add(links(i).Start, links(i).Length, targets(i))
            Next
            RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(uri))
        End Sub

        Protected Overrides Sub OnLinkClicked(ByVal e As LinkLabelLinkClickedEventArgs)
            MyBase.OnLinkClicked(e)
            状态 = CStr(e.Link.LinkData)
            Dim open As New CancelEventArgs
            RaiseEvent NewWindow(Me, open)
            If Not open.Cancel Then Navigate(状态)
        End Sub
    End Class
End Namespace
