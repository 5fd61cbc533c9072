' Stand-in for the Windows COM object Microsoft.XMLHttp (there is no COM here): CreateObject("Microsoft.XMLHttp")
' makes this class by its ProgId. It does a real HTTP GET through the framework's web client and its default proxy.
Imports System.Runtime.InteropServices

<ProgId("Microsoft.XMLHttp")>
Public Class XMLHttp
    Private 地址 As String
    Private 内容 As Byte()
    Private 字符集 As String

    Public Sub Open(ByVal method As String, ByVal url As String, ByVal async As Boolean)
        地址 = url
        内容 = Nothing
    End Sub

    Public Sub Send()
        Using client As New System.Net.WebClient
            内容 = client.DownloadData(地址)
            Dim 类型 As New System.Net.Mime.ContentType(If(client.ResponseHeaders("Content-Type"), "text/html"))
            字符集 = 类型.CharSet
        End Using
    End Sub

    Public ReadOnly Property ResponseBody As Byte()
        Get
            Return 内容
        End Get
    End Property

    ' Decoded by the charset the server names, else as UTF-8.
    Public ReadOnly Property ResponseText As String
        Get
            Return If(字符集 Is Nothing, System.Text.Encoding.UTF8, System.Text.Encoding.GetEncoding(字符集)).GetString(内容)
        End Get
    End Property
End Class
