''' <summary>
''' Fills the about box when it loads: the window title, product name, version and description all
''' come from the assembly's application info.
''' </summary>
Public Class Form_AboutBox1

    Private Sub Form_AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "Über " & My.Application.Info.ProductName
        LabelProductName.Text = My.Application.Info.ProductName
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString
        TextBoxDescription.Text = My.Application.Info.Description
    End Sub

End Class
