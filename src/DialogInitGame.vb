''' <summary>
''' A modal dialog that collects the players, the starting player, the number of legs and the start
''' value for a new game. The constructor fills both number boxes from the settings defaults and
''' loads the saved player names, sorted, into the combo box. Choosing a combo entry, or typing a
''' new name and pressing Enter, adds that name to the checked list, and Delete removes the selected
''' entry from it. The OK handler validates the checked list, refills empty number fields with the
''' defaults, and then closes the dialog with OK.
''' </summary>
Public Class DialogInitGame

    Public Sub New()
        InitializeComponent()
        TB_Legs.Text = My.Settings.defaultLegs.ToString
        TB_Startwert.Text = My.Settings.defaultStartWert.ToString


        ' The names are copied into an ArrayList so they can be sorted for display, and the
        ' settings collection itself is left unchanged.
        If Not IsNothing(My.Settings.PlayerNames) Then
            Dim sActArray As ArrayList = New ArrayList
            Dim sName As String
            For Each sName In My.Settings.PlayerNames
                sActArray.Add(sName)
            Next
            sActArray.Sort()
            For Each name As String In sActArray
                Me.ComboBoxPlayerNames.Items.Add(name)
            Next name
        End If

    End Sub

    Private Sub CMD_OK_Click(sender As Object, e As EventArgs) Handles CMD_OK.Click

        ' The checks run in order, and the first one that fails aborts. With exactly one player,
        ' no starter mark is needed, because the third check only applies when there is more than
        ' one item. With seven players and none checked, the third check fires before the count
        ' warning. With seven players and one checked, the code falls through to the warning, and
        ' answering No keeps the dialog open.
        If Me.CheckedListBoxPlayerNames.Items.Count <= 0 Then
            Beep()
            MessageBox.Show("Es ist kein Spieler ausgewählt!")
            Exit Sub
        ElseIf Me.CheckedListBoxPlayerNames.CheckedItems.Count > 1 Then
            Beep()
            MessageBox.Show("Vernünftigerweise nur einen Spieler als Starter markieren.")
            Exit Sub
        ElseIf Me.CheckedListBoxPlayerNames.CheckedItems.Count < 1 And Me.CheckedListBoxPlayerNames.Items.Count > 1 Then
            Beep()
            MessageBox.Show("Startspieler markieren.")
            Exit Sub
        ElseIf Me.CheckedListBoxPlayerNames.Items.Count > 6 Then
            Beep()
            Dim eRes = MessageBox.Show("Mehr als sechs Spieler sind nicht sehr sinnvoll." + vbNewLine +
                                       "Wollen Sie trotzdem fortfahren?",
                                       "Viele Spieler",
                                       MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            If eRes = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        ' The key filters block most non-digit input, but a box can still be left empty, so empty
        ' fields fall back to the settings defaults before the dialog closes.
        If Me.TB_Legs.Text.Length <= 0 Then
            Me.TB_Legs.Text = My.Settings.defaultLegs.ToString
        End If
        If Me.TB_Startwert.Text.Length <= 0 Then
            Me.TB_Startwert.Text = My.Settings.defaultStartWert.ToString
        End If

        DialogResult = Windows.Forms.DialogResult.OK
        Close()

    End Sub

    Private Sub Cancel_Button_Click(sender As Object, e As EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub

    Private Sub TB_Startwert_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TB_Startwert.KeyPress

        ' IsNumeric on a single character accepts only digits here. Backspace must be let through
        ' explicitly so the user can correct input, and setting Handled to True discards the
        ' rejected key.
        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ControlChars.Back Then
            Beep()
            e.Handled = True
        End If

    End Sub

    Private Sub TB_Legs_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TB_Legs.KeyPress

        If Not IsNumeric(e.KeyChar) And e.KeyChar <> ControlChars.Back Then
            Beep()
            e.Handled = True
        End If

    End Sub

    Private Sub DialogInitGame_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ComboBoxPlayerNames.Focus()
    End Sub

    Private Sub ComboBoxPlayerNames_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxPlayerNames.SelectedIndexChanged
        ' The Contains check stops a name from appearing twice in the list when it is selected
        ' again.
        If Me.CheckedListBoxPlayerNames.Items.Contains(ComboBoxPlayerNames.SelectedItem) = False Then
            Me.CheckedListBoxPlayerNames.Items.Add(ComboBoxPlayerNames.SelectedItem)
        End If
    End Sub

    Private Sub ComboBoxPlayerNames_Click(sender As Object, e As EventArgs) Handles ComboBoxPlayerNames.Click
    End Sub


    Private Sub ComboBoxPlayerNames_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBoxPlayerNames.KeyPress

    End Sub

    Private Sub DialogInitGame_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        Dim strActPlayerName As String = Me.ComboBoxPlayerNames.Text.Trim

        ' Enter adds a typed name to both lists only if the combo box does not already contain it,
        ' and then clears the text. A known name is ignored here, but selecting it adds it through
        ' SelectedIndexChanged.
        If ComboBoxPlayerNames.Focused() = True And e.KeyChar = vbCr And hasChars(strActPlayerName) = True Then
            If ComboBoxPlayerNames.Items.Contains(strActPlayerName) = False Then
                ComboBoxPlayerNames.Items.Add(strActPlayerName)
                CheckedListBoxPlayerNames.Items.Add(strActPlayerName)
                ComboBoxPlayerNames.Text = ""
            End If
        End If

    End Sub


    ''' <summary>
    ''' The loop scans from the end and returns True at the first non-whitespace character. For
    ''' example, "  a " returns True at index 2, while "   " returns False. An empty string returns
    ''' False without scanning.
    ''' </summary>
    Public Function hasChars(ByVal text As String) As Boolean
        'Versucht heraus zu finden, ob der übergebene String irgendein 
        'anderes Zeichen enhält als Zeilenvorschübe, 
        'Tabs, Leerzeichen. Dients zur kontrolle vor der Aufnahme
        'in die ComboBox.
        If text.Length <= 0 Then
            Return False
        ElseIf text.Length > 0 Then
            For i As Integer = text.Length - 1 To 0 Step -1
                If Char.IsWhiteSpace(text, i) = False Then
                    Return True
                End If
            Next i
            Return False
        End If
    End Function

    Private Sub CMD_Help_Click(sender As Object, e As EventArgs) Handles CMD_Help.Click

        showHelp()

    End Sub

    Private Sub CheckedListBoxPlayerNames_KeyDown(sender As Object, e As KeyEventArgs) Handles CheckedListBoxPlayerNames.KeyDown

        ' SelectedIndex is -1 when nothing is selected, so the guard avoids calling RemoveAt(-1).
        If e.KeyCode = Keys.Delete AndAlso Me.CheckedListBoxPlayerNames.SelectedIndex >= 0 Then
            Me.CheckedListBoxPlayerNames.Items.RemoveAt(Me.CheckedListBoxPlayerNames.SelectedIndex)
        End If

    End Sub

    Private Sub RadioCaptureAll_CheckedChanged(sender As Object, e As EventArgs) Handles RadioCaptureAll.CheckedChanged
        'Wenn die Punkte per Wurf erfasst werden muss die Schnittberechnung per Wurf sein.
        If RadioCaptureAll.Checked = True Then
            ' This forces per-throw averaging and locks the choice while that capture mode is
            ' active. Unchecking re-enables the group but leaves RadioPerWurf checked.
            RadioPerWurf.Checked = True
            GroupBoxAverageMode.Enabled = False
        Else
            GroupBoxAverageMode.Enabled = True
        End If

    End Sub


End Class
