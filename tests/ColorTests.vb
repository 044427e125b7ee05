''' <summary>
''' Checks that choosing a colour schema from Form1's menu recolours each player's grid column and
''' average box, sets the menu's text colour and saves the choice in the settings.
''' </summary>
Public Class ColorTests

    ''' <summary>
    ''' Nacht's first colour, which the first player takes.
    ''' </summary>
    Private Shared ReadOnly SteelBlue As Color = Color.FromArgb(70, 130, 180)

    <Fact>
    Public Sub PickingASchemaRecoloursTheWindowAndIsKept()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna")
        Try
            Dim names As New List(Of String)
            For Each item As ToolStripItem In form.ToolStripMenuItemColors.DropDownItems
                names.Add(item.Text)
            Next
            ' The schema names, then a separator with empty text, then Bearbeiten for the editor.
            Assert.Equal({"Klassisch", "Nacht", "", "Bearbeiten"}, names)
            form.ToolStripMenuItemColors.DropDownItems("Nacht").PerformClick()
            Assert.Equal(SteelBlue, form.DGV1.Columns("Wurf Anna").DefaultCellStyle.BackColor)
            Assert.Equal(SteelBlue, form.GroupBoxSchnitt.Controls("TB_Schnitt_Value_Anna").BackColor)
            ' Bert, the second player, takes Nacht's second colour.
            Assert.Equal(Color.FromArgb(46, 139, 87), form.GroupBoxSchnitt.Controls("TB_Schnitt_Value_Bert").BackColor)
            Assert.Equal(Color.White, form.MenuStrip1.ForeColor)
            Assert.Equal("Nacht", Settings.colorSchema)
        Finally
            CloseForm(form)
        End Try
        ' Seven players have no stand boxes; F's colour stays off Big F's grid and boxes.
        form = StartGame({"Big F", "B", "C", "D", "E", "F", "G"}, "Big F")
        Try
            form.ToolStripMenuItemColors.DropDownItems("Nacht").PerformClick()
            Assert.Equal(SteelBlue, form.DGV1.Columns("Wurf Big F").DefaultCellStyle.BackColor)
            Assert.Equal(SteelBlue, form.GroupBoxSchnitt.Controls("TB_Schnitt_Value_Big F").BackColor)
        Finally
            CloseForm(form)
        End Try
    End Sub

End Class
