''' <summary>
''' Dialog with three text boxes whose layout is derived from a font the caller supplies. The
''' constructor applies the font to the boxes, then stacks them vertically with equal margins left
''' and right. OK and Cancel close the form with the matching DialogResult for the caller to act on.
''' </summary>
Public Class Form_Dlg_EditDarts
    Public myFont As Font
    Public Sub New(theFont As Font)
        InitializeComponent()
        Me.myFont = theFont
        ' The first box starts one font height below the top of the client area.
        TB_Dart1.Top = Me.ClientRectangle.Top + myFont.Height
        ' "/" divides as Double and the assignment rounds to Integer: with client height 300 and
        ' font height 20, (300 - 10) / 5 gives 58 pixels between box tops.
        Dim bandHeight As Integer = (Me.ClientRectangle.Height - myFont.Height / 2) / 5
        TB_Dart2.Top = TB_Dart1.Top + bandHeight
        TB_Dart3.Top = TB_Dart2.Top + bandHeight
        ' The left margin is 1/50 of the client width, so a width of 400 gives 8 pixels.
        TB_Dart1.Left = Me.ClientRectangle.Left + (Me.ClientRectangle.Width / 50)
        TB_Dart2.Left = Me.ClientRectangle.Left + (Me.ClientRectangle.Width / 50)
        TB_Dart3.Left = Me.ClientRectangle.Left + (Me.ClientRectangle.Width / 50)
        TB_Dart1.Font = myFont
        TB_Dart2.Font = myFont
        TB_Dart3.Font = myFont
        ' Subtracting 1/25 of the width (16 of 400, giving 384) leaves an 8-pixel margin on the
        ' right that matches the left one.
        TB_Dart1.Width = Me.ClientRectangle.Width - (Me.ClientRectangle.Width / 25)
        TB_Dart2.Width = Me.ClientRectangle.Width - (Me.ClientRectangle.Width / 25)
        TB_Dart3.Width = Me.ClientRectangle.Width - (Me.ClientRectangle.Width / 25)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub doDesign()

        TB_Dart1.Top = Me.ClientRectangle.Top + myFont.Height
        ' The spacing divides by 3 here instead of 5: 290 / 3 = 96.67, which rounds to 97.
        Dim bandHeight As Integer = (Me.ClientRectangle.Height - myFont.Height / 2) / 3
        TB_Dart2.Top = TB_Dart1.Top + bandHeight
        TB_Dart3.Top = TB_Dart2.Top + bandHeight
        TB_Dart1.Left = Me.ClientRectangle.Left + (Me.ClientRectangle.Width / 50)
        TB_Dart2.Left = Me.ClientRectangle.Left + (Me.ClientRectangle.Width / 50)
        TB_Dart3.Left = Me.ClientRectangle.Left + (Me.ClientRectangle.Width / 50)
        TB_Dart1.Font = myFont
        TB_Dart2.Font = myFont
        TB_Dart3.Font = myFont

        TB_Dart1.Width = Me.ClientRectangle.Width - (Me.ClientRectangle.Width / 25)
        TB_Dart2.Width = Me.ClientRectangle.Width - (Me.ClientRectangle.Width / 25)
        TB_Dart3.Width = Me.ClientRectangle.Width - (Me.ClientRectangle.Width / 25)
    End Sub

    Private Sub Form_Dlg_EditDarts_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    End Sub
End Class
