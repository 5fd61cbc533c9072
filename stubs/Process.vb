' Stand-in for System.Diagnostics.Process.Start(String), the system's URL opener, which always fails under Mono 6.8
' here; compiled in only off Windows, where Visual Basic binds this source type before the framework's.
' It hands the address to xdg-open (Debian's xdg-utils) through the framework's own Process class.
Namespace Global.System.Diagnostics
    Public NotInheritable Class Process
        Public Shared Sub Start(ByVal fileName As String)
            Dim opener As New ProcessStartInfo("xdg-open", """" & fileName & """") With {.UseShellExecute = False}
            GetType(ProcessStartInfo).Assembly.GetType("System.Diagnostics.Process").GetMethod("Start", {GetType(ProcessStartInfo)}).Invoke(Nothing, {opener})
        End Sub
    End Class
End Namespace
