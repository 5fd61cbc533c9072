' Stand-in for the skin engine Sunisoft.IrisSkin.SkinEngine, which no package serves.
' It only holds the skin file name Form1 sets; the window keeps the system's look.
Namespace Global.Sunisoft.IrisSkin
    Public Class SkinEngine
        Public Property SkinFile As String
    End Class
End Namespace
