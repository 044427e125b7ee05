Public Class ColorTests

    Private Shared ReadOnly Midnight As Color = Color.FromArgb(25, 25, 112)

    <Fact>
    Public Sub PickingASchemaRecoloursTheWindowAndIsKept()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna")
        Try
            Dim names As New List(Of String)
            For Each item As ToolStripItem In form.ToolStripMenuItemColors.DropDownItems
                names.Add(item.Text)
            Next
            Assert.Equal({"Klassisch", "Nacht", "", "Bearbeiten"}, names)
            form.ToolStripMenuItemColors.DropDownItems("Nacht").PerformClick()
            Assert.Equal(Midnight, form.DGV1.Columns("Wurf Anna").DefaultCellStyle.BackColor)
            Assert.Equal(Midnight, form.GroupBoxSchnitt.Controls("TB_Schnitt_Value_Anna").BackColor)
            Assert.Equal(Color.FromArgb(139, 0, 0), form.GroupBoxSchnitt.Controls("TB_Schnitt_Value_Bert").BackColor)
            Assert.Equal(Color.White, form.MenuStrip1.ForeColor)
            Assert.Equal("Nacht", Settings.colorSchema)
        Finally
            CloseForm(form)
        End Try
    End Sub

End Class
