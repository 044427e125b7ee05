''' <summary>
''' Modal dialog whose new-game button closes it with DialogResult OK and whose cancel button closes
''' it with Cancel, for the caller to read.
''' </summary>
Public Class Form_DlgEndGame
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NewGame.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_Cancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
