Public Class StartTests

    <Fact>
    Public Sub TwoPlayerGameShowsGridAndStandBoxes()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna")
        Try
            For Each name As String In {"Anna", "Bert"}
                Assert.True(form.DGV1.Columns("Wurf " & name).Visible)
                Assert.True(form.DGV1.Columns("Punkte " & name).Visible)
                Assert.Equal("501", form.Controls("TB_Stand_" & name).Text)
            Next
        Finally
            CloseForm(form)
        End Try
    End Sub

End Class
