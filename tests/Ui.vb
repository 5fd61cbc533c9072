' Helpers for driving the program's forms from a test: the program's main form as My.Application makes it, and a message pump.
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Module Ui
    ' Form1 as the program starts it: My.Application's OnCreateMainForm makes the default instance its main form, then it is shown;
    ' returns once its start-up fetch is done.
    Function StartMainForm() As Form1
        Dim app As New 魔兽地图下载工具.My.MyApplication
        GetType(魔兽地图下载工具.My.MyApplication).GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(app, Nothing)
        Dim main As Form1 = GetType(Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase).GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(app)
        Assert.Same(魔兽地图下载工具.My.MyProject.Forms.Form1, main)
        main.Show()
        Pump(Function() main.ToolStripStatusLabel1.Text = "     等待中......")
        Return main
    End Function

    Sub CloseAll()
        For Each f As Form In New System.Collections.ArrayList(Application.OpenForms)
            f.Dispose()
        Next
        魔兽地图下载工具.My.MyProject.Forms.Form1 = Nothing
    End Sub

    ' Clicks the link with this text in a page shown by the WebBrowser stand-in (a LinkLabel).
    Sub ClickLink(ByVal browser As LinkLabel, ByVal text As String)
        Pump(Function() browser.Links.Cast(Of LinkLabel.Link).Any(Function(l) browser.Text.Substring(l.Start, l.Length) = text))
        Dim link = browser.Links.Cast(Of LinkLabel.Link).First(Function(l) browser.Text.Substring(l.Start, l.Length) = text)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(browser, {New LinkLabelLinkClickedEventArgs(link)})
    End Sub

    ' The page the program writes to a temp path, once it is written; any earlier copy is removed first by Forget.
    Function Written(ByVal path As String) As String
        Pump(Function() IO.File.Exists(path) AndAlso New IO.FileInfo(path).Length > 0)
        Return IO.File.ReadAllText(path)
    End Function

    Sub Forget(ByVal path As String)
        IO.File.Delete(path)
    End Sub

    ' Pumps the message queue until the condition holds, failing after the time-out.
    Sub Pump(ByVal condition As Func(Of Boolean), Optional ByVal seconds As Integer = 20)
        Dim till As Date = Now.AddSeconds(seconds)
        Do Until condition()
            If Now > till Then Throw New TimeoutException("condition not met in time")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub
End Module
