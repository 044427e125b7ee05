''' <summary>
''' Runs Sub Main as the start command does, with the windows answered in turn.
''' </summary>
Public Class MainTests

    ''' <summary>
    ''' Picks each name from the combo box, or types it there with Enter; marks the first; OK.
    ''' </summary>
    Private Shared Sub Setup(ByVal dialog As Form, ByVal ParamArray names As String())
        Dim setupDialog As DialogInitGame = DirectCast(dialog, DialogInitGame)
        ' Expects at least one name, because the first one is marked below. A name the combo box
        ' already holds is selected, and any other is typed with Enter so that the dialog adds it
        ' to its list.
        For Each name As String In names
            If setupDialog.ComboBoxPlayerNames.Items.Contains(name) Then
                setupDialog.ComboBoxPlayerNames.SelectedItem = name
            Else
                TypeName(setupDialog, name)
            End If
        Next
        ' Only the first name gets the mark. It must already be in the checked list, or IndexOf
        ' gives -1 and SetItemChecked throws.
        setupDialog.CheckedListBoxPlayerNames.SetItemChecked(setupDialog.CheckedListBoxPlayerNames.Items.IndexOf(names(0)), True)
        setupDialog.CMD_OK.PerformClick()
    End Sub

    ''' <summary>
    ''' Puts the shared colour and close flags back to their start values, so that one test's run of
    ''' Main does not change how the next run closes or handles colours.
    ''' </summary>
    Private Shared Sub ResetProgram()
        usingCustomColors = False
        deleteUserColors = False
        closeReason = EnuCloseReason.Normal
    End Sub

    <Fact>
    Public Sub SetupStartsTheGameAndNewPlayersComeBackToIt()
        ResetProgram()
        Dim columns As Integer = 0
        Dim offered As String() = {}
        Dim captureAll As Boolean = False
        Dim doubleOut As Boolean = False
        Dim setups As New List(Of Form)
        ' The three actions answer, in order, the first setup dialog, the main window, and the
        ' setup dialog that Neue Spieler brings back. Cancelling that last one ends the run of
        ' Main.
        Answer(Sub(dialog)
                   Dim setupDialog As DialogInitGame = DirectCast(dialog, DialogInitGame)
                   setups.Add(dialog)
                   setupDialog.RadioCaptureAll.Checked = True
                   setupDialog.CheckBoxDoubleOut.Checked = True
                   Setup(dialog, "Anna", "Bert")
               End Sub,
               Sub(window)
                   Dim main As Form1 = DirectCast(window, Form1)
                   ' Two players with a Wurf column and a Punkte column each make the four visible
                   ' columns expected after the run.
                   columns = main.DGV1.Columns.Cast(Of DataGridViewColumn)().Count(Function(c) c.Visible)
                   main.ToolStripMenuItemNewPlayers.PerformClick()
               End Sub,
               Sub(dialog)
                   Dim setupDialog As DialogInitGame = DirectCast(dialog, DialogInitGame)
                   setups.Add(dialog)
                   ' These are read while the second dialog is open, so they show that the names
                   ' and both options chosen in the first dialog are offered again.
                   offered = setupDialog.ComboBoxPlayerNames.Items.Cast(Of String)().ToArray()
                   captureAll = setupDialog.RadioCaptureAll.Checked
                   doubleOut = setupDialog.CheckBoxDoubleOut.Checked
                   setupDialog.Cancel_Button.PerformClick()
               End Sub)
        Main()
        Assert.Equal(4, columns)
        Assert.Contains("Anna", offered)
        Assert.Contains("Bert", offered)
        Assert.True(captureAll)
        Assert.True(doubleOut)
        ' Finding Bert in the settings after the run shows that the entered names are stored.
        Assert.True(Settings.PlayerNames.Contains("Bert"))
        ' An undisposed setup dialog is finalized at exit, which Mono does with an exception.
        Assert.All(setups, Sub(dialog) Assert.True(dialog.IsDisposed))
    End Sub

    <Fact>
    Public Sub ChangedColoursAreKeptUntilReset()
        ResetProgram()
        ' This is the user's copy of the colour list. The first run must write it, and the reset
        ' in the second run must delete it.
        Dim userColors As String = IO.Path.Combine(Application.UserAppDataPath, "DartColors.csv")
        Dim resetShown As Boolean = False
        Dim editColoursThenEnd As Action(Of Form) =
            Sub(window)
                ' The fourth entry of the colours menu opens the editor that the next queued
                ' action answers, and End then closes the main window.
                DirectCast(window, Form1).ToolStripMenuItemColors.DropDownItems(3).PerformClick()
                DirectCast(window, Form1).ToolStripMenuItemEnd.PerformClick()
            End Sub

        ' Windows come in this order: the setup dialog, the main window, the colour editor, and
        ' then a window that is answered only with OK.
        Answer(Sub(dialog) Setup(dialog, "Anna"),
               editColoursThenEnd,
               Sub(editor)
                   DirectCast(editor, Form_Dlg_EditColorSchema).CMD_NewColor.PerformClick()
                   DirectCast(editor, Form_Dlg_EditColorSchema).CMD_CloseForm.PerformClick()
               End Sub,
               Reply(DialogResult.OK))
        Main()
        Assert.Contains(IO.File.ReadAllLines(userColors), Function(line) line.Contains(",Neue Farbe,"))

        ResetProgram()
        ' In the second run the reset is confirmed with Yes, and OK answers the last window as
        ' before.
        Answer(Sub(dialog) Setup(dialog, "Anna"),
               editColoursThenEnd,
               Sub(editor)
                   ' This is read before the click, because the reset button has to be visible now
                   ' that a user colour file exists.
                   resetShown = DirectCast(editor, Form_Dlg_EditColorSchema).CMD_ResetColors.Visible
                   DirectCast(editor, Form_Dlg_EditColorSchema).CMD_ResetColors.PerformClick()
               End Sub,
               Reply(DialogResult.Yes),
               Reply(DialogResult.OK))
        ' Finally resets the flags even when Main throws, so later tests still start from a normal
        ' close.
        Try
            Main()
        Finally
            ResetProgram()
        End Try
        Assert.True(resetShown)
        Assert.False(IO.File.Exists(userColors))
    End Sub

End Class
