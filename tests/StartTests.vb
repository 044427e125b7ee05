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

Public Class WindowTests

    <Fact>
    Public Sub HelpOpensWithTheShippedPageAddress()
        showHelp()
        Dim help As Form = Application.OpenForms.OfType(Of Form_HelpBrowser)().Single()
        Try
            Dim address As New Uri(CStr(help.Tag))
            Assert.True(address.IsFile)
            Assert.Equal("DartCountHilfe.html", IO.Path.GetFileName(address.LocalPath))
        Finally
            help.Close()
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsNameVersionAndDescription()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna")
        Dim about As Form_AboutBox1 = Nothing
        Dim description As String = ""
        Try
            Answer(Sub(dialog)
                       about = DirectCast(dialog, Form_AboutBox1)
                       description = about.TextBoxDescription.Text
                       about.OKButton.PerformClick()
                   End Sub)
            form.ÜberDartcountToolStripMenuItem.PerformClick()
            Assert.Equal("Zählt die Punkte eines Dartspiels.", description)
            Assert.Equal("DartCount", about.LabelProductName.Text)
            Assert.StartsWith("Version 1.0.0", about.LabelVersion.Text)
        Finally
            CloseForm(form)
        End Try
    End Sub

End Class
