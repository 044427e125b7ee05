''' <summary>
''' Start of the program and the data that all forms share: the game, the colours, the finish
''' list and the table of the rounds.
''' </summary>
Public Module modMain
    Public theGame As Cl_Game
    Public colorList As Cl_Colors
    Public finishList As Cl_FinishList
    ''' <summary>
    ''' One row a round, with the columns D1, D2, D3, Wurf and Punkte for each player.
    ''' </summary>
    Public GameData As DataTable
    Public usingCustomColors As Boolean = False
    Public deleteUserColors As Boolean = False
    Public closeReason As EnuCloseReason = EnuCloseReason.Normal

    Public Enum EnuCloseReason
        Normal
        NewPlayers
    End Enum

    Public Sub Main()
        ' The user's own colours are kept apart from the shipped ones, so Reset can remove them.
        Dim userColorFile As String = IO.Path.Combine(Application.UserAppDataPath, "DartColors.csv")
        colorList = New Cl_Colors
        If IO.File.Exists(userColorFile) Then
            usingCustomColors = True
            colorList.readColorList(userColorFile)
        Else
            colorList.readColorList(IO.Path.Combine(Application.StartupPath, "DartColors.csv"))
        End If
        colorList.selectColorSchema(My.Settings.colorSchema)
        finishList = New Cl_FinishList
        finishList.readList(IO.Path.Combine(Application.StartupPath, "DartFinish.csv"))

        Do
            Using dlg As New DialogInitGame
                dlg.CheckBoxDoubleOut.Checked = My.Settings.DoubleOut
                dlg.RadioPerDart.Checked = (My.Settings.AverageMode = Cl_Game.enuAverageMode.AveragePerDart)
                dlg.RadioPerWurf.Checked = Not dlg.RadioPerDart.Checked
                dlg.RadioCaptureAll.Checked = (My.Settings.CaptureMode = Cl_Game.enuCaptureMode.PerAllDartValue)
                dlg.RadioCapturePerDart.Checked = Not dlg.RadioCaptureAll.Checked
                If dlg.ShowDialog() <> DialogResult.OK Then Exit Do

                Dim names As New Specialized.StringCollection
                For Each name As String In dlg.ComboBoxPlayerNames.Items
                    names.Add(name)
                Next
                My.Settings.PlayerNames = names

                theGame = New Cl_Game(dlg.CheckedListBoxPlayerNames, CInt(dlg.TB_Startwert.Text), CInt(dlg.TB_Legs.Text))
                theGame.DoubleOut = dlg.CheckBoxDoubleOut.Checked
                theGame.AverageMode = IIf(dlg.RadioPerDart.Checked, Cl_Game.enuAverageMode.AveragePerDart, Cl_Game.enuAverageMode.AveragePerWurf)
                theGame.CaptureMode = IIf(dlg.RadioCaptureAll.Checked, Cl_Game.enuCaptureMode.PerAllDartValue, Cl_Game.enuCaptureMode.PerSingleDartValue)
            End Using
            theGame.savemode()
            initApp()
            Application.Run(New Form1)

            If closeReason <> EnuCloseReason.NewPlayers Then Exit Do
            closeReason = EnuCloseReason.Normal
        Loop

        If deleteUserColors Then
            IO.File.Delete(userColorFile)
        ElseIf colorList.ColorsChanged Then
            colorList.writeColorList(userColorFile)
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' A new, empty table for the players of theGame, in their order.
    ''' </summary>
    Public Sub initApp()
        GameData = New DataTable("GameData")
        For Each player As Cl_Player In theGame
            For Each column As String In New String() {"D1 ", "D2 ", "D3 ", "Wurf ", "Punkte "}
                GameData.Columns.Add(column & player.Name, GetType(Integer))
            Next
        Next
    End Sub

    ''' <summary>
    ''' A whole number of 0 or more gives that number; anything else gives -1.
    ''' </summary>
    Public Function decodeContent(ByVal text As String) As Integer
        Dim value As Integer
        If Integer.TryParse(text, Globalization.NumberStyles.None, Globalization.CultureInfo.InvariantCulture, value) Then
            Return value
        End If
        Return -1
    End Function

    ''' <summary>
    ''' The current player's remainder before this turn: the Punkte of the last accepted round,
    ''' or the start value in the first round.
    ''' </summary>
    Public Function getLastPointsOfCurrentPlayer() As Integer
        For i As Integer = GameData.Rows.Count - 1 To 0 Step -1
            If GameData.Rows(i).RowState <> DataRowState.Added Then
                Return CInt(GameData.Rows(i)("Punkte " & theGame.getCurrentPLayer.Name))
            End If
        Next
        Return theGame.startWert
    End Function

    Public Sub showHelp()
        Dim helpWindow As New Form_HelpBrowser
        helpWindow.Tag = New Uri(IO.Path.Combine(Application.StartupPath, "DartCountHilfe.html")).AbsoluteUri
        helpWindow.Show()
    End Sub

End Module
