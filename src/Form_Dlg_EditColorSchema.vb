''' <summary>
''' Lets the user edit colour schemas: choose a schema, set its font colour from the known colours
''' listed in the ColorNames setting, and add, rename, recolour, delete and reorder its colours.
''' Schemas themselves can also be added and deleted. Load builds the webColors filter, reads the
''' current schema from localColorList and fills both combo boxes. Choosing a schema or a font
''' colour then refills the colour list and recolours the form through setFormControlColors. Data
''' edits set localColorList.ColorsChanged. Reordering is a drag inside the colour list: MouseDown
''' hands over the selected colour name, and DragDrop moves that colour within the schema's
''' ColorCollection.
''' </summary>
Public Class Form_Dlg_EditColorSchema

    'arrays zum füllen
    Private colorsArray As Array = System.Enum.GetValues(GetType(System.Drawing.KnownColor))
    ''' <summary>
    ''' A VB array declaration gives an upper bound, not a count, so this array has one more slot
    ''' than there are KnownColor values, and Array.Copy fills all but the last.
    ''' </summary>
    Private allColors(colorsArray.Length) As KnownColor
    ''' <summary>
    ''' Starts at the same size and is cut down in Load to the colours that passed the ColorNames
    ''' filter. Its order is also the item order of ComboSchemaTextColor, so an item index is a
    ''' webColors index.
    ''' </summary>
    Private webColors(colorsArray.Length) As KnownColor
    ''' <summary>
    ''' Holds the contrast text brush for the colour that was last drawn or selected; both the
    ''' DrawItem handler and the SelectedIndexChanged handler replace it.
    ''' </summary>
    Private textBrush As System.Drawing.SolidBrush
    Public localColorList As Cl_Colors
    ''' <summary>
    ''' Handlers read this, not localColorList, so it must be fetched again from localColorList
    ''' after every schema switch.
    ''' </summary>
    Public currentColorSchema As Cl_Colors.Cl_DartColorSchema
    Private currentColor As Cl_Colors.Cl_DartColor

    Private Sub Form_Dlg_EditColorSchema_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim z As Integer = 0

        ' The loop below needs allColors filled first, because it filters from allColors into
        ' webColors.
        Array.Copy(colorsArray, allColors, colorsArray.Length)

        ' Each enum name is lowercased before the ColorNames lookup, so only lowercase entries in
        ' that setting can match. z counts the matches and is the next free slot.
        For i = 0 To allColors.Length - 1
            If My.Settings.ColorNames.Contains(allColors(i).ToString.ToLower) Then
                webColors(z) = allColors(i)
                z += 1
            End If
        Next i

        ' Keeps the first z matches, at indexes 0 to z-1. For example, 3 matches leave a 3-element
        ' array; no matches leave an empty one.
        ReDim Preserve webColors(z - 1)

        textBrush = New SolidBrush(Color.GhostWhite)

        localColorList = colorList 'modMain colorlist
        currentColorSchema = localColorList.getCurrentColorSchema
        ' Must run after the filter above, since the combo is filled from webColors.
        fillComboBoxTextColor()
        fillComboSchema()
        ' FindStringExact matches the whole name, ignoring case, so a schema whose name begins
        ' with it is not taken instead. It returns -1 when nothing matches.
        ComboSchema.SelectedIndex = ComboSchema.FindStringExact(currentColorSchema.SchemaName)
        ' FindString takes the first item whose text begins with the name, ignoring case, and
        ' gives -1 if none does. Setting the index raises
        ' ComboSchemaTextColor_SelectedIndexChanged.
        ComboSchemaTextColor.SelectedIndex = ComboSchemaTextColor.FindString(currentColorSchema.FontColor.Name)
        ComboSchema.Focus()

    End Sub

    ''' <summary>
    ''' The list holds names only, while ListBoxSchemaColors_DrawItem reads colours from
    ''' ColorCollection by index. The two must stay in the same order, so every change to the
    ''' collection is followed by this refill.
    ''' </summary>
    Private Sub fillListBoxSchemaColors()
        Dim col As Cl_Colors.Cl_DartColor
        ListBoxSchemaColors.SuspendLayout()
        ListBoxSchemaColors.Items.Clear()

        For Each col In currentColorSchema.ColorCollection
            ListBoxSchemaColors.Items.Add(col.ColorName)
        Next

        ListBoxSchemaColors.ResumeLayout()

    End Sub

    ''' <summary>
    ''' The items are KnownColor values, so each one shows and compares as its enum name.
    ''' </summary>
    Private Sub fillComboBoxTextColor()
        Dim i As Integer
        ComboSchemaTextColor.SuspendLayout()
        ComboSchemaTextColor.Items.Clear()

        For i = 0 To webColors.Length - 1
            ComboSchemaTextColor.Items.Add(webColors(i))
        Next
        ComboSchemaTextColor.ResumeLayout()
    End Sub

    Private Sub ComboSchemaTextColor_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ComboSchemaTextColor.DrawItem
        ' Items were added in webColors order, so item e.Index is webColors(e.Index).
        ' Index is -1 when nothing is selected, e.g. for a schema font colour that is not offered.
        If e.Index < 0 Then Exit Sub
        Dim bg As SolidBrush = New SolidBrush(Color.FromKnownColor(webColors(e.Index)))
        Dim rgb As Integer
        Dim sf As System.Drawing.StringFormat
        ' The fill is inset by 1 pixel on each side. The 2-pixel black border is then drawn over
        ' the full item bounds.
        e.Graphics.FillRectangle(bg, e.Bounds.X + 1, e.Bounds.Y + 1, e.Bounds.Width - 2, e.Bounds.Height - 2)
        Dim myPen As New Pen(Color.Black)
        myPen.Width = 2

        e.Graphics.DrawRectangle(myPen, e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)

        'textBrush wirdanhand der werte festgelegt
        rgb = CInt(bg.Color.R) + bg.Color.G + bg.Color.B
        ' A new brush is made for each drawn item, so the previous one is disposed before it is
        ' replaced.
        textBrush.Dispose()

        ' R+G+B runs from 0 to 765, and sums above 270 count as light. Yellow gives 255+255+0=510,
        ' so it gets black text; Navy gives 0+0+128=128, so it gets GhostWhite.
        If rgb > 270 Then
            textBrush = New SolidBrush(Color.Black)
        Else
            textBrush = New SolidBrush(Color.GhostWhite)
        End If

        sf = New System.Drawing.StringFormat()
        sf.LineAlignment = System.Drawing.StringAlignment.Center

        ' Draws the enum name, centred vertically, over the colour swatch.
        e.Graphics.DrawString(ComboSchemaTextColor.Items(e.Index).ToString, _
        e.Font, _
        textBrush, _
        New RectangleF(e.Bounds.X, _
        e.Bounds.Y, _
        e.Bounds.Width, _
        e.Bounds.Height), _
        sf)
        bg.Dispose()
        myPen.Dispose()
        sf.Dispose()
    End Sub

    ''' <summary>
    ''' Only adds items. Callers that refill it clear it first.
    ''' </summary>
    Private Sub fillComboSchema()
        Dim col As Cl_Colors.Cl_DartColorSchema
        For Each col In localColorList.ColorSchemas
            ComboSchema.Items.Add(col.SchemaName)
        Next
    End Sub

    Private Sub ComboSchemaTextColor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSchemaTextColor.SelectedIndexChanged
        ' -1 comes with a schema whose font colour is not offered; that colour is kept.
        If ComboSchemaTextColor.SelectedIndex < 0 Then Exit Sub
        ' The item text is the enum's ToString, so comparing it with webColors(i).ToString finds
        ' the selected colour's entry.
        Dim colName As String = ComboSchemaTextColor.SelectedItem.ToString
        Dim i As Integer
        For i = 0 To webColors.Length - 1
            If webColors(i).ToString = colName Then
                ' Same brightness rule as the combo's DrawItem: a sum above 270 gets black text.
                Dim rgb As Integer = CInt(System.Drawing.Color.FromKnownColor(webColors(i)).R) + System.Drawing.Color.FromKnownColor(webColors(i)).G + System.Drawing.Color.FromKnownColor(webColors(i)).B
                If rgb > 270 Then
                    textBrush = New SolidBrush(Color.Black)
                Else
                    textBrush = New SolidBrush(Color.GhostWhite)
                End If

                ' The closed combo box itself takes on the chosen colour, with readable text.
                ComboSchemaTextColor.BackColor = Color.FromKnownColor(webColors(i))
                ComboSchemaTextColor.ForeColor = textBrush.Color

                ' Filling the editor and switching schemas select the schema's own colour, which
                ' changes nothing.
                If currentColorSchema.FontColor.ToKnownColor <> webColors(i) Then localColorList.ColorsChanged = True
                currentColorSchema.FontColor = System.Drawing.Color.FromKnownColor(webColors(i))
                ' Refilling redraws every list entry in the new font colour, and
                ' setFormControlColors then recolours the form's labels, buttons and lines.
                fillListBoxSchemaColors()
                setFormControlColors()
                Exit For
            End If
        Next i
    End Sub

    Private Sub ComboSchema_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboSchema.SelectedIndexChanged
        ' The schema is chosen by its name. currentColorSchema is read again right after, because
        ' the refills below draw from it.
        localColorList.selectColorSchema(ComboSchema.SelectedItem)
        currentColorSchema = localColorList.getCurrentColorSchema
        ListBoxSchemaColors.Items.Clear()

        fillListBoxSchemaColors()
        setFormControlColors()
        ' Raises the font colour handler. That handler sees the schema's own colour, so it leaves
        ' ColorsChanged as it is.
        ComboSchemaTextColor.SelectedIndex = ComboSchemaTextColor.FindString(currentColorSchema.FontColor.Name)
        ComboSchema.Focus()
    End Sub

    ''' <summary>
    ''' Me.Controls holds only the form's direct children, so labels and buttons placed inside
    ''' panels keep their colours.
    ''' </summary>
    Private Sub setFormControlColors()
        Dim ctrl As Control
        Me.BackColor = currentColorSchema.getControlColor
        For Each ctrl In Me.Controls
            If TypeOf ctrl Is Label Or TypeOf ctrl Is Button Then
                ctrl.ForeColor = currentColorSchema.FontColor
            End If
        Next
        LineShape1.BorderColor = currentColorSchema.FontColor
        LineShape2.BorderColor = currentColorSchema.FontColor

    End Sub

    ''' <summary>
    ''' Opens the colour editor beside the double-clicked entry. The dialog previews colours through
    ''' f_ColorSelected while it is open.
    ''' </summary>
    Private Sub ListBoxSchemaColors_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBoxSchemaColors.DoubleClick
        Dim dlg As Form_Dlg_EditColor = New Form_Dlg_EditColor()
        Dim retVal As System.Windows.Forms.DialogResult
        Dim newColName As String

        ' The old BackColor is kept in the dialog so that Cancel can undo the live previews.
        dlg.oldcolor = currentColorSchema.getColorByName(ListBoxSchemaColors.SelectedItem).BackColor
        dlg.oldDartColor.ColorName = ListBoxSchemaColors.SelectedItem
        dlg.colorSelected = New Form_Dlg_EditColor.delColorSelected(AddressOf f_ColorSelected)

        dim dlgPos as point
        Dim itemrect As Rectangle = ListBoxSchemaColors.GetItemRectangle(ListBoxSchemaColors.SelectedIndex)

        dlgPos = new point
        ' The top right corner of the item, in list coordinates, is turned into screen coordinates
        ' for the dialog's Location.
        dlgPos.X = itemrect.Left + itemrect.Width
        dlgPos.Y = itemrect.Top
        dlg.StartPosition = FormStartPosition.Manual
        dlg.Location = ListBoxSchemaColors.PointToScreen(dlgPos)
        dlg.Text = "Farbe bearbeiten"
        retVal = dlg.ShowDialog()

        If retVal = Windows.Forms.DialogResult.Cancel Then
            ' Previews have already written into the schema, so Cancel puts the saved colour back
            ' and repaints.
            currentColorSchema.getColorByName(ListBoxSchemaColors.SelectedItem).BackColor = dlg.oldcolor
            ListBoxSchemaColors.Refresh()
        ElseIf retVal = Windows.Forms.DialogResult.OK Then
            ' On OK the previews have already set BackColor, so only the name is taken, with line
            ' breaks removed.
            newColName = dlg.TextBoxNewColor.Text.Replace(vbNewLine, "")
            currentColorSchema.getColorByName(ListBoxSchemaColors.SelectedItem).ColorName = newColName
            localColorList.ColorsChanged = True
            fillListBoxSchemaColors()
        End If
        dlg.Dispose()
        dlg = Nothing
    End Sub

    ''' <summary>
    ''' Called through the dialog's colorSelected delegate. It writes to the colour whose name is
    ''' selected, and Refresh repaints because DrawItem reads BackColor from the collection.
    ''' </summary>
    Public Sub f_ColorSelected(ByVal col As Color)
        Dim colname As String = ListBoxSchemaColors.SelectedItem
        currentColorSchema.getColorByName(colname).BackColor = col
        ListBoxSchemaColors.Refresh()
    End Sub

    Private Sub ListBoxSchemaColors_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBoxSchemaColors.DragDrop

        Dim geziehenObjekt As Cl_Colors.Cl_DartColor
        Dim targetIndex As Integer
        dim ziel as point
        dim loc as Point
        ' Fetched from localColorList. Between schema switches this is the same schema as
        ' currentColorSchema.
        Dim colorSchema As Cl_Colors.Cl_DartColorSchema = localColorList.getCurrentColorSchema

        loc = New Point(e.X, e.Y)
        ' DragEventArgs gives screen coordinates. IndexFromPoint needs client coordinates and
        ' returns -1 below the last item: that drop puts the colour at the end.
        ziel = ListBoxSchemaColors.PointToClient(loc)
        'erster e ist screen.
        targetIndex = ListBoxSchemaColors.IndexFromPoint(ziel)
        If targetIndex < 0 Then targetIndex = ListBoxSchemaColors.Items.Count
        ' Mono's ListBox moves its selection along with the drag; the colour that moves is the one
        ' whose name MouseDown handed over.
        ListBoxSchemaColors.SelectedIndex = ListBoxSchemaColors.Items.IndexOf(e.Data.GetData(GetType(String)))
        ' Dropping a colour onto its own position changes nothing.
        If targetIndex = ListBoxSchemaColors.SelectedIndex Then Exit Sub

        geziehenObjekt = colorSchema.ColorCollection(ListBoxSchemaColors.SelectedIndex)
        ' Moving up: the removal happens after the target, so targetIndex still points where it
        ' should.
        If targetIndex < ListBoxSchemaColors.SelectedIndex Then
            'geziehenes Obejkt nach voren verschieben
            colorSchema.ColorCollection.RemoveAt(ListBoxSchemaColors.SelectedIndex)
            colorSchema.ColorCollection.Insert(targetIndex, geziehenObjekt)
        Else
            ' Moving down: the removal shifts later items up by one, so the insert uses
            ' targetIndex-1. With 5 items, dragging index 1 onto index 3 puts it at index 2,
            ' before the item it was dropped on. A drop below the list gives target 5 and an
            ' insert at 4, which is the end of the list.
            colorSchema.ColorCollection.RemoveAt(ListBoxSchemaColors.SelectedIndex)
            colorSchema.ColorCollection.Insert(IIf(targetIndex > 0, targetIndex - 1, 0), geziehenObjekt)
        End If
        ' The list is refilled from the new collection order so that names and colours line up
        ' again.
        localColorList.ColorsChanged = True
        fillListBoxSchemaColors()
    End Sub

    Private Sub ListBoxSchemaColors_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ListBoxSchemaColors.DragEnter
        ' Without a Move effect here, the list would refuse the drop.
        e.Effect = DragDropEffects.Move
    End Sub

    Private Sub ListBoxSchemaColors_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBoxSchemaColors.MouseDown
        ' Static keeps the flag between calls. With an item selected, MouseDown alternates between
        ' starting a drag and only resetting the flag.
        Static dragStarted As Boolean
        If ListBoxSchemaColors.SelectedItem IsNot Nothing Then
            'Starte drag drop
            If dragStarted = False Then
                dragStarted = True
                ' The selected name is the drag data that DragDrop reads back as a String.
                ' DoDragDrop returns only once the drag has ended.
                ListBoxSchemaColors.DoDragDrop(ListBoxSchemaColors.SelectedItem, DragDropEffects.Move)
            Else
                dragStarted = False
            End If
        End If
    End Sub

    Private Sub ListBoxSchemaColors_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles ListBoxSchemaColors.DrawItem
        Dim sf As System.Drawing.StringFormat
        Dim bText As System.Drawing.Brush
        If e.Index < 0 Then Exit Sub

        ' DrawBackground paints the selection highlight. The swatch below is inset 2 pixels, so a
        ' selected entry shows the highlight as a frame.
        e.DrawBackground()
        Dim bg As SolidBrush = New SolidBrush(currentColorSchema.ColorCollection(e.Index).BackColor)

        e.Graphics.FillRectangle(bg, e.Bounds.X + 2, e.Bounds.Y + 2, e.Bounds.Width - 4, e.Bounds.Height - 4)

        'textBrush wirdanhand der werte festgelegt
        bText = New SolidBrush(currentColorSchema.FontColor)
        sf = New System.Drawing.StringFormat()
        sf.LineAlignment = System.Drawing.StringAlignment.Center

        e.Graphics.DrawString(ListBoxSchemaColors.Items(e.Index).ToString, _
        e.Font, _
        bText, _
        New RectangleF(e.Bounds.X, _
        e.Bounds.Y, _
        e.Bounds.Width, _
        e.Bounds.Height), _
        sf)

        e.DrawFocusRectangle()
    End Sub

    ''' <summary>
    ''' Adds one placeholder colour at a time. While a colour named "Neue Farbe" exists, the button
    ''' does nothing until that colour is renamed.
    ''' </summary>
    Private Sub CMD_NewColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NewColor.Click
        Dim tCol As Cl_Colors.Cl_DartColor
        Dim fCol As Cl_Colors.Cl_DartColor
        'Schauen ob ueberhaupt schon neue farbe angelegt wurde
        For Each tCol In currentColorSchema.ColorCollection
            If tCol.ColorName = "Neue Farbe" Then
                Exit Sub
            End If
        Next

        fCol = New Cl_Colors.Cl_DartColor(Color.IndianRed)
        fCol.ColorSchemaName = currentColorSchema.SchemaName
        fCol.ColorName = "Neue Farbe"
        currentColorSchema.ColorCollection.Add(fCol)
        localColorList.ColorsChanged = True
        fillListBoxSchemaColors()

    End Sub


    Private Sub TB_NewColor_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' After the delete, the combo is rebuilt and shows whichever schema localColorList now reports
    ''' as current.
    ''' </summary>
    Private Sub CMD_DeleteSchema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_DeleteSchema.Click
        localColorList.deleteColorSchema(ComboSchema.SelectedItem)
        localColorList.ColorsChanged = True
        ComboSchema.Items.Clear()
        fillComboSchema()
        ComboSchema.Text = localColorList.getCurrentColorSchema.SchemaName
    End Sub

    Private Sub CMD_NewSchema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NewSchema.Click
        ' The button toggles the name panel. Hiding it also clears any half-typed name.
        If PanelNeuerSchemaname.Visible = True Then
            PanelNeuerSchemaname.Visible = False
            TextBoxNeuerSchemaName.Text = ""
        Else
            PanelNeuerSchemaname.Visible = True
            TextBoxNeuerSchemaName.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Refuses a duplicate name with a message. An empty name creates nothing. Otherwise it builds
    ''' a schema with four starter colours, adds it, marks the list changed and selects the new
    ''' schema.
    ''' </summary>
    Private Sub makeNewSchema(ByVal temSchemaName As String)
        Dim sName As String = "Neues Schema"
        If localColorList.colorSchemasContains(temSchemaName) Then
            Beep()
            MessageBox.Show("Ein Schema mit dem Namen " & temSchemaName & " existiert bereits.", "Doppelter Name",
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            If temSchemaName.Length > 0 Then
                sName = temSchemaName
                Dim newColSchema As Cl_Colors.Cl_DartColorSchema = New Cl_Colors.Cl_DartColorSchema(sName, Color.White)
                Dim newDartCol As Cl_Colors.Cl_DartColor
                newDartCol = New Cl_Colors.Cl_DartColor(Color.FromArgb(177, 76, 45))
                newDartCol.ColorName = "Farbe 1"
                newDartCol.ColorSchemaName = sName
                newColSchema.ColorCollection.Add(newDartCol)

                newDartCol = New Cl_Colors.Cl_DartColor(Color.FromArgb(177, 138, 45))
                newDartCol.ColorName = "Farbe 2"
                newDartCol.ColorSchemaName = sName
                newColSchema.ColorCollection.Add(newDartCol)

                newDartCol = New Cl_Colors.Cl_DartColor(Color.FromArgb(177, 38, 75))
                newDartCol.ColorName = "Farbe 3"
                newDartCol.ColorSchemaName = sName
                newColSchema.ColorCollection.Add(newDartCol)

                newDartCol = New Cl_Colors.Cl_DartColor(Color.FromArgb(177, 78, 65))
                newDartCol.ColorName = "Farbe 4"
                newDartCol.ColorSchemaName = sName
                newColSchema.ColorCollection.Add(newDartCol)

                localColorList.ColorSchemas.Add(newColSchema)
                localColorList.ColorsChanged = True
                localColorList.selectColorSchema(newColSchema.SchemaName)

                ComboSchema.Items.Clear()
                fillComboSchema()
                ' Setting the index raises ComboSchema_SelectedIndexChanged, which selects the
                ' schema again and refills the list and control colours. The two lines after this
                ' repeat that for currentColorSchema.
                ComboSchema.SelectedIndex = ComboSchema.FindStringExact(newColSchema.SchemaName)

                currentColorSchema = localColorList.getCurrentColorSchema

                fillListBoxSchemaColors()
            End If
        End If
    End Sub

    Private Sub CMD_ResetColors_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_ResetColors.Click
        Dim retVal As DialogResult
        retVal = MessageBox.Show("Hiermit werden die benutzerdefinierten Farbschemata (falls vorhanden)" & vbNewLine &
                                 "beim Schließen des Programmes entfernt." & vbNewLine & vbNewLine &
                                 "Beim nächsten Programmstart werden dann wieder" & vbNewLine &
                                 "die voreingestellten Schemata verwendet." & vbNewLine & vbNewLine &
                                 "Möchten Sie das?", "Hinweis", MessageBoxButtons.YesNo,
                                 MessageBoxIcon.Question)
        If retVal = Windows.Forms.DialogResult.Yes Then
            ' Only sets the deleteUserColors flag and closes the form; this form removes no
            ' schemas itself.
            deleteUserColors = True
            Me.Close()
        End If

    End Sub

    Private Sub CMD_DeleteColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_DeleteColor.Click
        ' The colour is deleted by its name, and the refill keeps the list aligned with the
        ' collection.
        currentColorSchema.deleteColor(ListBoxSchemaColors.SelectedItem)
        localColorList.ColorsChanged = True
        fillListBoxSchemaColors()
    End Sub

    Private Sub CMD_CloseForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_CloseForm.Click
        Me.Close()
    End Sub

    Private Sub TextBoxNeuerSchemaName_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBoxNeuerSchemaName.KeyPress
        ' Enter confirms the name just as the OK button does. An empty name is left to the length
        ' check in makeNewSchema.
        If e.KeyChar = ControlChars.Cr Then
            PanelNeuerSchemaname.Visible = False
            makeNewSchema(TextBoxNeuerSchemaName.Text)
        End If
    End Sub


    Private Sub CMD_NoSchemaName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NoSchemaName.Click
        TextBoxNeuerSchemaName.Text = ""
        PanelNeuerSchemaname.Visible = False
    End Sub

    Private Sub CMD_NeuerSchemaNameOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CMD_NeuerSchemaNameOK.Click
        PanelNeuerSchemaname.Visible = False
        ' An empty name just hides the panel without creating a schema.
        If TextBoxNeuerSchemaName.Text.Length > 0 Then
            makeNewSchema(TextBoxNeuerSchemaName.Text)
        End If
    End Sub

    Private Sub ListBoxSchemaColors_QueryContinueDrag(ByVal sender As Object, ByVal e As System.Windows.Forms.QueryContinueDragEventArgs) Handles ListBoxSchemaColors.QueryContinueDrag

    End Sub
End Class
