''' <summary>
''' Drives the game setup dialog directly, shown without a modal loop, to check how names are
''' entered, picked and deleted. It also checks when OK is refused or confirmed, how the start value
''' and legs boxes filter keys and fall back to defaults, and how the capture mode locks the average
''' mode. Message boxes that OK raises are answered through Answer's timer, which has to be started
''' before the click that opens them.
''' </summary>
Public Class SetupDialogTests

    ''' <summary>
    ''' Show returns at once, unlike ShowDialog, so the test can click and read controls. Names go
    ''' straight into the checked list, all unmarked.
    ''' </summary>
    Private Shared Function OpenSetup(ByVal ParamArray names As String()) As DialogInitGame
        Dim setupDialog As New DialogInitGame
        setupDialog.Show()
        For Each name As String In names
            setupDialog.CheckedListBoxPlayerNames.Items.Add(name)
        Next
        Return setupDialog
    End Function

    Private Shared Function Listed(ByVal setupDialog As DialogInitGame) As String()
        Return setupDialog.CheckedListBoxPlayerNames.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub NamesAreTypedPickedOnceAndDeleted()
        Dim setupDialog As DialogInitGame = OpenSetup()
        Try
            TypeName(setupDialog, "Dora")
            ' Enter takes the typed name and empties the combo text. Typing the same name a second
            ' time must not list it twice.
            Assert.Equal("", setupDialog.ComboBoxPlayerNames.Text)
            TypeName(setupDialog, "Dora")
            Assert.Equal({"Dora"}, Listed(setupDialog))
            ' Picking a name that is already listed also leaves a single entry.
            setupDialog.ComboBoxPlayerNames.SelectedItem = "Dora"
            Assert.Equal({"Dora"}, Listed(setupDialog))
            setupDialog.CheckedListBoxPlayerNames.SelectedIndex = 0
            Raise(setupDialog.CheckedListBoxPlayerNames, "OnKeyDown", New KeyEventArgs(Keys.Delete))
            Assert.Empty(Listed(setupDialog))
        Finally
            setupDialog.Close()
        End Try
    End Sub

    <Fact>
    Public Sub OkRefusesWithoutOneMarkAndAsksAboveSix()
        ' The cases are no names, two unmarked names, and two names both marked (the star asks for
        ' the marks). Each one must bring up a message and leave the dialog open.
        Dim cases As New List(Of String())
        cases.Add({})
        cases.Add({"Dora", "Bert"})
        cases.Add({"Dora", "Bert", "*"})
        For Each names As String() In cases
            Dim setupDialog As DialogInitGame = OpenSetup(names.Where(Function(n) n <> "*").ToArray())
            If names.Contains("*") Then
                setupDialog.CheckedListBoxPlayerNames.SetItemChecked(0, True)
                setupDialog.CheckedListBoxPlayerNames.SetItemChecked(1, True)
            End If
            Dim told As Boolean = False
            Answer(Sub(message)
                       told = True
                       message.DialogResult = DialogResult.OK
                   End Sub)
            setupDialog.CMD_OK.PerformClick()
            Assert.True(told)
            Assert.True(setupDialog.Visible)
            setupDialog.Close()
        Next

        ' Seven names with one marked: above six players OK asks first, No keeps the dialog open,
        ' and Yes closes it with OK.
        Dim many As DialogInitGame = OpenSetup("A", "B", "C", "D", "E", "F", "G")
        many.CheckedListBoxPlayerNames.SetItemChecked(0, True)
        Answer(Reply(DialogResult.No))
        many.CMD_OK.PerformClick()
        Assert.True(many.Visible)
        Answer(Reply(DialogResult.Yes))
        many.CMD_OK.PerformClick()
        Assert.Equal(DialogResult.OK, many.DialogResult)
    End Sub

    <Fact>
    Public Sub StartValueAndLegsTakeDigitsAndFallBackToDefaults()
        Dim setupDialog As DialogInitGame = OpenSetup("Solo")
        For Each box As TextBox In {setupDialog.TB_Startwert, setupDialog.TB_Legs}
            ' Press returns Handled, so a letter is swallowed and a digit goes through.
            Assert.True(Press(box, box.Text, "a"c))
            Assert.False(Press(box, box.Text, "7"c))
            box.Text = ""
        Next
        ' Boxes left empty are filled with 501 and 3 when OK is clicked.
        setupDialog.CMD_OK.PerformClick()
        Assert.Equal(DialogResult.OK, setupDialog.DialogResult)
        Assert.Equal("501", setupDialog.TB_Startwert.Text)
        Assert.Equal("3", setupDialog.TB_Legs.Text)
    End Sub

    <Fact>
    Public Sub CapturePerWurfForcesAveragePerWurf()
        Dim setupDialog As DialogInitGame = OpenSetup()
        Try
            setupDialog.RadioPerDart.Checked = True
            ' Capturing all darts switches a per-dart average back to per Wurf and disables the
            ' average group, and capture per dart enables it again.
            setupDialog.RadioCaptureAll.Checked = True
            Assert.True(setupDialog.RadioPerWurf.Checked)
            Assert.False(setupDialog.GroupBoxAverageMode.Enabled)
            setupDialog.RadioCapturePerDart.Checked = True
            Assert.True(setupDialog.GroupBoxAverageMode.Enabled)
        Finally
            setupDialog.Close()
        End Try
    End Sub

    <Fact>
    Public Sub HasCharsWantsMoreThanWhiteSpace()
        Dim setupDialog As New DialogInitGame
        ' Empty and whitespace-only strings count as having no characters, while one letter among
        ' spaces is enough.
        Assert.False(setupDialog.hasChars(""))
        Assert.False(setupDialog.hasChars(" " & vbTab))
        Assert.True(setupDialog.hasChars("  a "))
        setupDialog.Dispose()
    End Sub

End Class
