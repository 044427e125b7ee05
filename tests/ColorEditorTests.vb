''' <summary>
''' Drives the colour schema editor and Form1's colour menu against the shared colorList, checking
''' both what the editor shows and what it writes into the schemas. OpenEditor reloads the shipped
''' colours and finishes before each editor test, so every such test starts from the two schemas
''' Klassisch and Nacht with four colours each. Each test closes its form in Finally. Dialogs and
''' message boxes that a step opens are handled by the handlers passed to Answer before that step,
''' which click a button or set the result so the step can return.
''' </summary>
Public Class ColorEditorTests

    ''' <summary>
    ''' Loading comes first so the editor starts from the shipped schemas; Show raises the form's
    ''' Load event, so whatever the editor sets up there has run before a test touches its controls.
    ''' </summary>
    Private Shared Function OpenEditor() As Form_Dlg_EditColorSchema
        LoadColorsAndFinishes()
        Dim editor As New Form_Dlg_EditColorSchema
        editor.Show()
        Return editor
    End Function

    ''' <summary>
    ''' The colour names of the selected schema in list box order; the asserts compare whole arrays,
    ''' so order matters.
    ''' </summary>
    Private Shared Function Listed(ByVal editor As Form_Dlg_EditColorSchema) As String()
        Return editor.ListBoxSchemaColors.Items.Cast(Of String)().ToArray()
    End Function

    <Fact>
    Public Sub SwitchingSchemaAndTextColour()
        Dim editor As Form_Dlg_EditColorSchema = OpenEditor()
        Try
            ' The text colour box offers one entry per name in Settings.ColorNames, and its items
            ' are KnownColor values, as the selection below shows.
            Assert.Equal(Settings.ColorNames.Count, editor.ComboSchemaTextColor.Items.Count)
            ' Switching the schema refills the colour list and selects the schema's font colour in
            ' the text colour box.
            editor.ComboSchema.SelectedItem = "Nacht"
            Assert.Equal({"Stahlblau", "Seegrün", "Flieder", "Kupfer"}, Listed(editor))
            Assert.Equal("White", editor.ComboSchemaTextColor.SelectedItem.ToString)
            ' Picking a text colour writes it straight into the current schema, with no OK step.
            editor.ComboSchemaTextColor.SelectedItem = KnownColor.Yellow
            Assert.Equal(Color.Yellow, colorList.getCurrentColorSchema.FontColor)

            ' A font colour the list does not offer selects nothing and is kept; the box draws without it.
            colorList.ColorSchemas(0).FontColor = Color.Silver
            ' Klassisch is schema 0, so selecting it again makes the editor read the Silver set
            ' just above.
            editor.ComboSchema.SelectedItem = "Klassisch"
            Assert.Equal(-1, editor.ComboSchemaTextColor.SelectedIndex)
            Assert.Equal(Color.Silver, colorList.getCurrentColorSchema.FontColor)
            Using g As Graphics = editor.ComboSchemaTextColor.CreateGraphics
                ' Index -1 is what the box draws with when nothing is selected; this call must not
                ' throw, and the test has no assert past it.
                Raise(editor.ComboSchemaTextColor, "OnDrawItem", New DrawItemEventArgs(g, editor.Font, Rectangle.Empty, -1, DrawItemState.None))
            End Using
        Finally
            editor.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EditingAColourPreviewsLiveAndKeepsOrRestoresIt()
        Dim editor As Form_Dlg_EditColorSchema = OpenEditor()
        ' Taken before the edits, so the asserts read the same schema object the editor changes.
        Dim schema As Cl_Colors.Cl_DartColorSchema = colorList.getCurrentColorSchema
        Dim preview As Color
        Try
            ' The double-click edits the selected colour, here the first one, Hellgrün.
            editor.ListBoxSchemaColors.SelectedIndex = 0
            Answer(Sub(dialog)
                       Dim edit As Form_Dlg_EditColor = DirectCast(dialog, Form_Dlg_EditColor)
                       edit.TrackBarLight.Value = 228
                       ' Read while the edit dialog is still open: 134,228,134 against the shipped
                       ' 144,238,144 shows that the schema colour follows the slider before OK is
                       ' pressed.
                       preview = schema.ColorCollection(0).BackColor
                       edit.TextBoxNewColor.Text = "Wiese"
                       edit.CmdOK.PerformClick()
                   End Sub)
            Raise(editor.ListBoxSchemaColors, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(Color.FromArgb(134, 228, 134), preview)
            Assert.Equal("Wiese", schema.ColorCollection(0).ColorName)
            Assert.Equal(Color.FromArgb(134, 228, 134), schema.ColorCollection(0).BackColor)
            ' An accepted edit marks the list changed, which makes Main write the colours to the
            ' user's colour file on exit.
            Assert.True(colorList.ColorsChanged)

            Answer(Sub(dialog)
                       Dim edit As Form_Dlg_EditColor = DirectCast(dialog, Form_Dlg_EditColor)
                       edit.TrackBarRed.Value = 0
                       preview = schema.ColorCollection(0).BackColor
                       ' Cancel after a preview of 0,228,134 must put back the colour the dialog
                       ' opened with.
                       edit.CmdCancel.PerformClick()
                   End Sub)
            editor.ListBoxSchemaColors.SelectedIndex = 0
            Raise(editor.ListBoxSchemaColors, "OnDoubleClick", EventArgs.Empty)
            Assert.Equal(Color.FromArgb(0, 228, 134), preview)
            Assert.Equal(Color.FromArgb(134, 228, 134), schema.ColorCollection(0).BackColor)
        Finally
            editor.Close()
        End Try
    End Sub

    <Fact>
    Public Sub NewDeleteAndDragReorderColours()
        Dim editor As Form_Dlg_EditColorSchema = OpenEditor()
        Try
            ' Two clicks give one new entry: the expected list holds a single Neue Farbe, so a
            ' second new colour under the same name is not added.
            editor.CMD_NewColor.PerformClick()
            editor.CMD_NewColor.PerformClick()
            Assert.Equal({"Hellgrün", "Hellblau", "Sand", "Rosa", "Neue Farbe"}, Listed(editor))
            editor.ListBoxSchemaColors.SelectedIndex = 4
            ' Delete removes the selected entry, here the new colour at index 4.
            editor.CMD_DeleteColor.PerformClick()
            Assert.Equal({"Hellgrün", "Hellblau", "Sand", "Rosa"}, Listed(editor))

            ' Mono's list has already moved its selection to the target when the drop comes.
            editor.ListBoxSchemaColors.SelectedIndex = 1
            Dim target As Rectangle = editor.ListBoxSchemaColors.GetItemRectangle(1)
            ' A point 5 pixels inside item 1, turned into screen coordinates because DragEventArgs
            ' carries screen positions.
            Dim drop As Point = editor.ListBoxSchemaColors.PointToScreen(New Point(target.X + 5, target.Y + 5))
            ' The dragged data is the colour's name; Rosa dropped on Hellblau's place goes in
            ' before it and the others move down.
            Dim e As New DragEventArgs(New DataObject("Rosa"), 0, drop.X, drop.Y, DragDropEffects.Move, DragDropEffects.Move)
            Raise(editor.ListBoxSchemaColors, "OnDragDrop", e)
            Assert.Equal({"Hellgrün", "Rosa", "Hellblau", "Sand"}, Listed(editor))
        Finally
            editor.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DropBelowTheLastColourMovesItToTheEnd()
        Dim editor As Form_Dlg_EditColorSchema = OpenEditor()
        Try
            Dim last As Rectangle = editor.ListBoxSchemaColors.GetItemRectangle(3)
            ' Five pixels under the last item's bottom edge lies under no item, which the editor
            ' takes as the end of the list.
            Dim drop As Point = editor.ListBoxSchemaColors.PointToScreen(New Point(last.X + 5, last.Bottom + 5))
            Raise(editor.ListBoxSchemaColors, "OnDragDrop", New DragEventArgs(New DataObject("Hellgrün"), 0, drop.X, drop.Y, DragDropEffects.Move, DragDropEffects.Move))
            Assert.Equal({"Hellblau", "Sand", "Rosa", "Hellgrün"}, Listed(editor))
            ' Still four colours: the dropped one is moved, not copied.
            Assert.Equal(4, colorList.getCurrentColorSchema.ColorCollection.Count)
            Assert.True(colorList.ColorsChanged)
        Finally
            editor.Close()
        End Try
    End Sub

    <Fact>
    Public Sub TextColourReorderAndDeletedSchemaMarkTheListChangedButOpeningDoesNot()
        Dim editor As Form_Dlg_EditColorSchema = OpenEditor()
        Try
            editor.ComboSchema.SelectedItem = "Nacht"
            ' Switching schemas only reads, so the flag stays False.
            Assert.False(colorList.ColorsChanged)
            editor.ComboSchemaTextColor.SelectedItem = KnownColor.Blue
            Assert.True(colorList.ColorsChanged)

            ' The flag is cleared before each action so every assert checks that one action alone.
            colorList.ColorsChanged = False
            Dim target As Rectangle = editor.ListBoxSchemaColors.GetItemRectangle(0)
            Dim drop As Point = editor.ListBoxSchemaColors.PointToScreen(New Point(target.X + 5, target.Y + 5))
            ' Kupfer, the last colour of Nacht, dropped on the first place.
            Raise(editor.ListBoxSchemaColors, "OnDragDrop", New DragEventArgs(New DataObject("Kupfer"), 0, drop.X, drop.Y, DragDropEffects.Move, DragDropEffects.Move))
            Assert.True(colorList.ColorsChanged)

            colorList.ColorsChanged = False
            ' Deletes the schema the combo box shows, Nacht here.
            editor.CMD_DeleteSchema.PerformClick()
            Assert.True(colorList.ColorsChanged)
        Finally
            editor.Close()
        End Try
    End Sub

    <Fact>
    Public Sub NewSchemaRefusesANameInUseAndDeleteRemovesIt()
        Dim editor As Form_Dlg_EditColorSchema = OpenEditor()
        Dim refused As Boolean = False
        Try
            editor.CMD_NewSchema.PerformClick()
            ' New Schema only shows the panel for the name; the schema is made when the name is
            ' confirmed.
            Assert.True(editor.PanelNeuerSchemaname.Visible)
            editor.TextBoxNeuerSchemaName.Text = "Nacht"
            ' A name in use is refused with a message box, answered here with OK; the schema count
            ' stays at two.
            Answer(Sub(message)
                       refused = True
                       message.DialogResult = DialogResult.OK
                   End Sub)
            editor.CMD_NeuerSchemaNameOK.PerformClick()
            Assert.True(refused)
            Assert.Equal(2, colorList.ColorSchemas.Count)

            editor.CMD_NewSchema.PerformClick()
            editor.TextBoxNeuerSchemaName.Text = "Bunt"
            editor.CMD_NeuerSchemaNameOK.PerformClick()
            ' A new schema is selected at once and starts with four colours named Farbe 1 to Farbe
            ' 4.
            Assert.Equal("Bunt", editor.ComboSchema.SelectedItem)
            Assert.Equal({"Farbe 1", "Farbe 2", "Farbe 3", "Farbe 4"}, Listed(editor))

            ' With Bunt selected, Delete removes it and the combo box keeps the other two in
            ' order.
            editor.CMD_DeleteSchema.PerformClick()
            Assert.False(colorList.colorSchemasContains("Bunt"))
            Assert.Equal({"Klassisch", "Nacht"}, editor.ComboSchema.Items.Cast(Of String)().ToArray())
        Finally
            editor.Close()
        End Try
    End Sub

    <Fact>
    Public Sub EditMenuOpensTheEditorAndListsTheSchemasAfterwards()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna")
        Dim resetShown As Boolean = True
        Try
            ' Runs inside the editor that the Bearbeiten item opens and closes it with the
            ' editor's own button.
            Answer(Sub(dialog)
                       Dim editor As Form_Dlg_EditColorSchema = DirectCast(dialog, Form_Dlg_EditColorSchema)
                       resetShown = editor.CMD_ResetColors.Visible
                       editor.CMD_NewSchema.PerformClick()
                       editor.TextBoxNeuerSchemaName.Text = "Bunt"
                       editor.CMD_NeuerSchemaNameOK.PerformClick()
                       editor.CMD_CloseForm.PerformClick()
                   End Sub)
            ' Klassisch is picked first so the last assert can show that making Bunt in the editor
            ' does not leave Bunt current.
            form.ToolStripMenuItemColors.DropDownItems("Klassisch").PerformClick()
            ' Item 3 is Bearbeiten, after the two schemas and a separator.
            form.ToolStripMenuItemColors.DropDownItems(3).PerformClick()
            ' Reset stays hidden while usingCustomColors is False, as Main leaves it when no user
            ' colour file exists.
            Assert.False(resetShown)
            ' The menu is rebuilt after the editor closes, so the new schema can be picked from
            ' it.
            Assert.True(form.ToolStripMenuItemColors.DropDownItems.ContainsKey("Bunt"))
            Assert.Equal("Klassisch", colorList.getCurrentColorSchema.SchemaName)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub ResetIsOfferedWithCustomColoursAndMarksThemForDeletion()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna")
        Dim resetShown As Boolean = False
        ' Set by hand as Main does on finding a user colour file; reset in Finally because the
        ' module fields outlive this test.
        usingCustomColors = True
        Try
            Answer(Sub(dialog)
                       Dim editor As Form_Dlg_EditColorSchema = DirectCast(dialog, Form_Dlg_EditColorSchema)
                       resetShown = editor.CMD_ResetColors.Visible
                       ' Reset asks first; the Yes reply only marks the user file, and Main then
                       ' deletes it on exit instead of writing the colours.
                       editor.CMD_ResetColors.PerformClick()
                   End Sub,
                   Reply(DialogResult.Yes))
            form.ToolStripMenuItemColors.DropDownItems(3).PerformClick()
            Assert.True(resetShown)
            Assert.True(deleteUserColors)
        Finally
            usingCustomColors = False
            deleteUserColors = False
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub PlayersTakeTheSchemaColoursInTurnAgainFromTheFirst()
        Dim form As Form1 = StartGame({"Anna", "Bert", "Carl"}, "Anna")
        Try
            Dim klassisch As Cl_Colors.Cl_DartColorSchema = colorList.getCurrentColorSchema
            ' Carl, the third player, takes colour 2 of Klassisch.
            Assert.Equal(klassisch.ColorCollection(2).BackColor, theGame("Carl").BackColor)
            ' After the switch the players take Nacht's colours from the first again, not from
            ' where Klassisch stopped.
            form.ToolStripMenuItemColors.DropDownItems("Nacht").PerformClick()
            Dim nacht As Cl_Colors.Cl_DartColorSchema = colorList.getCurrentColorSchema
            For i As Integer = 0 To 2
                Assert.Equal(nacht.ColorCollection(i).BackColor, theGame(i).BackColor)
            Next
        Finally
            CloseForm(form)
        End Try
    End Sub

End Class
