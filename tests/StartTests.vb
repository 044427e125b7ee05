''' <summary>
''' Starts a game through StartGame, without the setup dialog, and checks what the main window
''' shows. WindowTests, in the same file, opens help from both the menu and the setup dialog and
''' reads the about box. Each test closes the main window with CloseForm in Finally, so that no
''' close question is left open for the next test.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub TwoPlayerGameShowsGridAndStandBoxes()
        Dim form As Form1 = StartGame({"Anna", "Max_1"}, "Anna")
        Try
            For Each name As String In {"Anna", "Max_1"}
                Assert.True(form.DGV1.Columns("Wurf " & name).Visible)
                Assert.True(form.DGV1.Columns("Punkte " & name).Visible)
                ' Each player's stand box is named after the player and starts at StartGame's
                ' default start value of 501.
                Assert.Equal("501", form.Controls("TB_Stand_" & name).Text)
            Next
        Finally
            CloseForm(form)
        End Try
    End Sub

End Class

Public Class WindowTests

    <Fact>
    Public Sub HelpOpensFromTheMenuAndTheSetupWithTheShippedPage()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna")
        Dim setupDialog As New DialogInitGame
        Try
            form.ToolStripMenuItemShowHelp.PerformClick()
            setupDialog.Show()
            setupDialog.CMD_Help.PerformClick()
            Dim helpWindows As Form_HelpBrowser() = Application.OpenForms.OfType(Of Form_HelpBrowser)().ToArray()
            ' One help window comes from the menu and one from the setup dialog. Each keeps its
            ' page address in Tag as a URI to a local file.
            Assert.Equal(2, helpWindows.Length)
            For Each help As Form_HelpBrowser In helpWindows
                Dim address As New Uri(CStr(help.Tag))
                Assert.True(IO.File.Exists(address.LocalPath))
                Assert.Equal("DartCountHilfe.html", IO.Path.GetFileName(address.LocalPath))
                help.Close()
            Next
        Finally
            setupDialog.Close()
            CloseForm(form)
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
            ' The about box opens modally, so the queued action reads it and closes it with OK
            ' before the asserts run.
            form.ÜberDartcountToolStripMenuItem.PerformClick()
            Assert.Equal("Zählt die Punkte eines Dartspiels.", description)
            Assert.Equal("DartCount", about.LabelProductName.Text)
            Assert.StartsWith("Version 1.0.0", about.LabelVersion.Text)
        Finally
            CloseForm(form)
        End Try
    End Sub

End Class
