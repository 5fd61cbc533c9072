''' <summary>
''' When it loads, the browser opens the address currently in Form1's TextBox4.
''' </summary>
Public Class Form2

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        WebBrowser1.Navigate(Form1.TextBox4.Text)
    End Sub

End Class
