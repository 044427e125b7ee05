''' <summary>
''' When the form loads, it parses its Tag as a Uri and navigates the browser there.
''' </summary>
Public Class Form_HelpBrowser

    Private Sub Form_HelpBrowser_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim testurl = New System.Uri(CStr(Me.Tag))
        Me.WebBrowser1.Navigate(testurl.ToString())
    End Sub
End Class
