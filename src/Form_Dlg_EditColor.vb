' Lets the user edit a color with red, green and blue track bars plus a lightness bar. Load fills
' the bars and both preview boxes from oldDartColor, so that property must be set before the form
' is shown. Every change to an RGB bar goes through commonHandler, which repaints the new-color
' box, moves the lightness bar to the largest channel, and passes the color to colorSelected if
' one is assigned. Moving the lightness bar shifts all three channels by the same step, and
' trackBarLightEvent keeps the two paths from re-entering each other.
Imports System.Math
Public Class Form_Dlg_EditColor
    ''' <summary>
    ''' -1 means no lightness baseline has been recorded yet, so the first lightness change only
    ''' stores one.
    ''' </summary>
    Dim oldLightValue As Integer = -1
    Dim trackBarLightEvent As Boolean = False
    Dim oldDartColorValue As New Cl_Colors.Cl_DartColor(Color.White)
    Public Delegate Sub delColorSelected(ByVal col As Color)
    Public colorSelected As delColorSelected
    Public Property oldDartColor() As Cl_Colors.Cl_DartColor
        Get
            Return oldDartColorValue
        End Get
        Set(ByVal value As Cl_Colors.Cl_DartColor)
            oldDartColorValue = value
        End Set
    End Property
    ''' <summary>
    ''' Writes into the BackColor of the object held in oldDartColorValue, so it changes whatever
    ''' object oldDartColor was last set to.
    ''' </summary>
    Public Property oldcolor() As color
        Get
            Return oldDartColorValue.BackColor
        End Get
        Set(ByVal value As color)
            oldDartColorValue.BackColor = value
        End Set
    End Property
    Private Sub Form_Dlg_EditColor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TrackBarRed.ForeColor = Color.Red
        TrackBarGreen.ForeColor = Color.Green
        TrackBarBlue.ForeColor = Color.Blue
        TrackBarRed.SetRange(0, 255)
        TrackBarRed.TickFrequency = 10
        TrackBarGreen.SetRange(0, 255)
        TrackBarGreen.TickFrequency = 10
        TrackBarBlue.SetRange(0, 255)
        TrackBarBlue.TickFrequency = 10
        TrackBarLight.SetRange(0, 255)
        TrackBarLight.TickFrequency = 10
        ' Setting these values raises ValueChanged, so commonHandler can run here and call
        ' colorSelected with the starting color.
        TrackBarRed.Value = oldDartColorValue.BackColor.R
        TrackBarGreen.Value = oldDartColorValue.BackColor.G
        TrackBarBlue.Value = oldDartColorValue.BackColor.B
        TextBoxNewColor.BackColor = oldDartColorValue.BackColor
        TextBoxNewColor.Text = oldDartColorValue.ColorName
        TextBoxOldColor.BackColor = oldDartColorValue.BackColor
        TextBoxOldColor.Text = oldDartColorValue.ColorName

    End Sub

    Private Function collectColorValue() As Color
        Return Color.FromArgb(TrackBarRed.Value, TrackBarGreen.Value, TrackBarBlue.Value)
    End Function

    Private Function getMaxColorValue() As Integer
        Return Max(Max(TrackBarRed.Value, TrackBarGreen.Value), TrackBarBlue.Value)

    End Function

    Private Sub TrackBarRed_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarRed.ValueChanged
        commonHandler()
    End Sub



    Private Sub TrackBarGreen_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarGreen.ValueChanged
        commonHandler()
    End Sub

    Private Sub TrackBarBlue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarBlue.ValueChanged
        commonHandler()
    End Sub



    Sub commonHandler()
        TextBoxNewColor.BackColor = collectColorValue()
        ' Setting TrackBarLight fires its handler; with the flag set, that handler only records
        ' the new baseline instead of shifting the channels again.
        If trackBarLightEvent = False Then
            trackBarLightEvent = True
            TrackBarLight.Value = getMaxColorValue()
            trackBarLightEvent = False
        End If
        If Not IsNothing(colorSelected) Then
            colorSelected.Invoke(TextBoxNewColor.BackColor)
        End If

    End Sub
    Private Sub TrackBarLight_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBarLight.ValueChanged
        Dim red, blue, green, inc As Integer
        If trackBarLightEvent = True Then
            oldLightValue = TrackBarLight.Value
            Exit Sub
        End If
        trackBarLightEvent = True
        red = TrackBarRed.Value
        green = TrackBarGreen.Value
        blue = TrackBarBlue.Value
        If oldLightValue < 0 Then
            oldLightValue = TrackBarLight.Value
        Else
            ' Example: channels 100, 200, 50 put lightness at 200; dragging it to 140 gives inc
            ' -60 and blue -10, so the move is rejected and the bar returns to 200.
            inc = TrackBarLight.Value - oldLightValue
            red = red + inc
            green = green + inc
            blue = blue + inc
            If red >= 0 And red <= 255 And green >= 0 And green <= 255 And blue >= 0 And blue <= 255 Then
                ' Each assignment fires commonHandler, which leaves the lightness bar alone
                ' because the flag is set but may call colorSelected once per channel.
                TrackBarRed.Value = red
                TrackBarGreen.Value = green
                TrackBarBlue.Value = blue
                oldLightValue = TrackBarLight.Value
            Else
                ' Resetting the bar re-enters this handler, which exits early because the flag is
                ' still set.
                TrackBarLight.Value = oldLightValue
            End If
        End If
        trackBarLightEvent = False
    End Sub


    ''' <summary>
    ''' Closes without writing the edited color back into oldDartColor; callers get it through
    ''' colorSelected.
    ''' </summary>
    Private Sub CmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdOK.Click
        Me.Close()

    End Sub

    Private Sub CmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CmdCancel.Click
        Me.Close()

    End Sub

    Private Sub TextBoxNewColor_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNewColor.KeyPress
        ' Pressing Enter in the new-color box closes the dialog with an OK result.
        If e.KeyChar = Chr(Keys.Enter) Then
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        End If
    End Sub

  

End Class
