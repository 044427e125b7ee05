''' <summary>
''' Plays turns through Form1's dart boxes and checks the rows of GameData, the remainder and
''' average boxes, and whose turn it is. StartGame builds the game and the form with the named
''' players and the one marked to begin, with 501 as the start value unless one is given. Press
''' types into a dart box and Cell reads a cell of GameData. Dialogs the game opens, such as the
''' end-of-game dialog and the questions after it, are answered by handlers set with Answer and
''' Reply before the step that opens them.
''' </summary>
Public Class GameTests

    <Fact>
    Public Sub PerDartTurnFillsTheRowAndPassesOn()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna")
        Try
            ' Each dart is booked into the open row at once: 20 of 501 leaves 481 before the turn
            ' is over.
            Assert.True(Press(form.TB_Dart1, "20", ChrW(Keys.Tab)))
            Assert.Equal(20, Cell(0, "Wurf Anna"))
            Assert.Equal(481, Cell(0, "Punkte Anna"))
            Press(form.TB_Dart2, "19")
            ' After the third dart, 20 + 19 + 18 = 57 and 501 - 57 = 444; the turn passes, and the
            ' dart boxes are cleared and take Bert's colour.
            Press(form.TB_Dart3, "18")
            Assert.Equal(57, Cell(0, "Wurf Anna"))
            Assert.Equal(444, Cell(0, "Punkte Anna"))
            Assert.Equal("Bert", theGame.getCurrentPLayer.Name)
            Assert.Equal("", form.TB_Dart1.Text)
            Assert.Equal(theGame("Bert").BackColor, form.TB_Dart1.BackColor)
            ' The header shows the player and the round, counted from 0; it turns to 1 once the
            ' round is accepted.
            Assert.Equal("Bert 0", form.GroupBoxDarts.Text)
            ' Average per Wurf: one turn of 57.
            Assert.Equal("57.0", form.GroupBoxSchnitt.Controls("TB_Schnitt_Value_Anna").Text)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub PerWurfBooksTheWholeTurnInTheFirstBox()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna", Cl_Game.enuCaptureMode.PerAllDartValue)
        Try
            ' Whole-turn capture hides the second and third dart boxes; the whole score goes into
            ' the first.
            Assert.False(form.TB_Dart2.Visible)
            Assert.False(form.TB_Dart3.Visible)
            Press(form.TB_Dart1, "100")
            Assert.Equal(100, Cell(0, "Wurf Anna"))
            Assert.Equal(401, Cell(0, "Punkte Anna"))
            Assert.Equal("Bert", theGame.getCurrentPLayer.Name)
            ' The remainder box of the player to throw is dark red, the others are black.
            Assert.Equal(Color.Black, form.Controls("TB_Stand_Anna").ForeColor)
            Assert.Equal(Color.DarkRed, form.Controls("TB_Stand_Bert").ForeColor)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub SeparatorsAreSwallowedAndRefusedTextBooksNothing()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna")
        Try
            ' Press reports True for a separator after a digit and False for a letter; none of
            ' these leaves a booked dart, so Wurf stays DBNull and Anna keeps the turn.
            Assert.True(Press(form.TB_Dart1, "2", "."c))
            Assert.True(Press(form.TB_Dart2, "2", ","c))
            Assert.False(Press(form.TB_Dart1, "x"))
            Assert.True(IsDBNull(Cell(0, "Wurf Anna")))
            Assert.Equal("Anna", theGame.getCurrentPLayer.Name)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub BustBelowZeroZeroesTheTurnAndPassesOn()
        Dim form As Form1 = StartGame({"Anna", "Big Anna"}, "Anna", startValue:=40)
        Try
            Press(form.TB_Dart1, "20")
            ' 40 - 20 - 25 = -5 is below zero, so the turn is busted.
            Press(form.TB_Dart2, "25")
            For Each column As String In {"D1 Anna", "D2 Anna", "D3 Anna", "Wurf Anna"}
                ' A bust sets all three dart cells and Wurf to 0 and puts the remainder back to
                ' the 40 from before the turn.
                Assert.Equal(0, Cell(0, column))
            Next
            Assert.Equal(40, Cell(0, "Punkte Anna"))
            Assert.Equal("40", form.Controls("TB_Stand_Anna").Text)
            ' Big Anna's cells are not Anna's.
            Assert.True(IsDBNull(Cell(0, "Wurf Big Anna")))
            Assert.Equal("Big Anna", theGame.getCurrentPLayer.Name)
            ' Anna's 40 left, not the busted -5, make her begin the next game.
            Answer(Sub(dialog) DirectCast(dialog, Form_DlgEndGame).CMD_NewGame.PerformClick(), Reply(DialogResult.OK))
            ' Big Anna's 40 brings her to 0, which opens the end dialog answered above.
            Press(form.TB_Dart1, "40")
            Assert.Equal("Anna", theGame.getCurrentPLayer.Name)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub RemainderOfOneBustsOnlyWithDoubleOut()
        ' With double out a remainder of 1 cannot be finished, so 41 - 40 busts back to 41 and
        ' Bert throws; without it, 1 stays and Anna has two darts left.
        For Each doubleOut As Boolean In {True, False}
            Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna", doubleOut:=doubleOut, startValue:=41)
            Try
                Press(form.TB_Dart1, "40")
                Assert.Equal(If(doubleOut, 41, 1), Cell(0, "Punkte Anna"))
                Assert.Equal(If(doubleOut, "Bert", "Anna"), theGame.getCurrentPLayer.Name)
            Finally
                CloseForm(form)
            End Try
        Next
    End Sub

    <Fact>
    Public Sub CheckoutThenNewGameLetsThePlayerWithMostPointsBegin()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna", startValue:=60)
        Dim winner As String = ""
        Try
            Press(form.TB_Dart1, "20")
            Press(form.TB_Dart2, "20")
            Answer(Sub(dialog)
                       winner = DirectCast(dialog, Form_DlgEndGame).LabelWinner.Text
                       DirectCast(dialog, Form_DlgEndGame).CMD_NewGame.PerformClick()
                   End Sub,
                   Reply(DialogResult.OK))
            ' 60 - 20 - 20 - 20 = 0 ends the game; the dialog shows the winner and starts a new
            ' one.
            Press(form.TB_Dart3, "20")
            Assert.Equal("Gewinner:  Anna", winner)
            ' Bert begins the new game with the most points left, 60 against Anna's 0; the table
            ' is back to one empty row.
            Assert.Equal("Bert", theGame.getCurrentPLayer.Name)
            Assert.Equal(1, GameData.Rows.Count)
            Assert.True(IsDBNull(Cell(0, "Wurf Anna")))
            Assert.Equal("60", form.Controls("TB_Stand_Anna").Text)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub CheckoutThenEndClosesAfterTheQuestion()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna", Cl_Game.enuCaptureMode.PerAllDartValue, startValue:=60)
        ' Cancel in the end dialog leads to the closing question, which Reply confirms.
        Answer(Sub(dialog) DirectCast(dialog, Form_DlgEndGame).CMD_Cancel.PerformClick(), Reply(DialogResult.OK))
        Press(form.TB_Dart1, "60")
        Assert.True(form.IsDisposed)
        ' closeReason stays Normal, so Main leaves its loop instead of asking for new players.
        Assert.Equal(EnuCloseReason.Normal, closeReason)
    End Sub

    <Fact>
    Public Sub FinishBoxFollowsTheRemainder()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna", startValue:=100)
        Try
            Press(form.TB_Dart1, "20")
            ' One dart of 20 leaves 80, whose finish the box shows; it is compared trimmed.
            Assert.Equal("D20 D20", form.TextBoxFinish.Text.Trim)
            Press(form.TB_Dart2, "0")
            Press(form.TB_Dart3, "0")
            ' After Anna's turn the box follows Bert's remainder of 100.
            Assert.Equal("T20 D20", form.TextBoxFinish.Text.Trim)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub AveragesPerDartAndStandBoxesFollowTheTurn()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna", average:=Cl_Game.enuAverageMode.AveragePerDart)
        Try
            Assert.Equal(Color.DarkRed, form.Controls("TB_Stand_Anna").ForeColor)
            Turn(form, 20, 19, 18)
            ' Per-dart average: 57 over three darts is 19.0.
            Assert.Equal("19.0", form.GroupBoxSchnitt.Controls("TB_Schnitt_Value_Anna").Text)
            Assert.Equal("444", form.Controls("TB_Stand_Anna").Text)
            Assert.Equal(Color.Black, form.Controls("TB_Stand_Anna").ForeColor)
            Assert.Equal(Color.DarkRed, form.Controls("TB_Stand_Bert").ForeColor)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub PerWurfBustTypedAsAWholeCountsOnceInTheAverage()
        Dim form As Form1 = StartGame({"Solo"}, "", Cl_Game.enuCaptureMode.PerAllDartValue, startValue:=170)
        Try
            ' 180 is above the 170 left and busts, yet it enters the average once with its 180:
            ' (180 + 100) / 2 = 140.0.
            Press(form.TB_Dart1, "180")
            Press(form.TB_Dart1, "100")
            Assert.Equal("140.0", form.GroupBoxSchnitt.Controls("TB_Schnitt_Value_Solo").Text)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub NewPlayersClosesWithoutAsking()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna")
        Dim question As Timer = Answer(Reply(DialogResult.Cancel))
        form.ToolStripMenuItemNewPlayers.PerformClick()
        ' Disposing the Timer that Answer returns drops the Cancel reply, since no question is
        ' asked here.
        question.Dispose()
        Assert.True(form.IsDisposed)
        ' NewPlayers makes Main show the setup dialog again; the field is reset because it is
        ' shared module state.
        Assert.Equal(EnuCloseReason.NewPlayers, closeReason)
        closeReason = EnuCloseReason.Normal
    End Sub

    <Fact>
    Public Sub NewGameStartsAgainWithTheSamePlayers()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna")
        Try
            Turn(form, 20, 19, 18)
            form.ToolStripMenuItemNewGame.PerformClick()
            ' New Game keeps the players but clears the table to one row, and sets the remainders
            ' to 501 and the averages to 0.0.
            Assert.Equal(1, GameData.Rows.Count)
            Assert.True(IsDBNull(Cell(0, "Wurf Anna")))
            Assert.Equal("501", form.Controls("TB_Stand_Anna").Text)
            Assert.Equal("0.0", form.GroupBoxSchnitt.Controls("TB_Schnitt_Value_Anna").Text)
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub EndAsksAndCloseOnlyWhenConfirmed()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna")
        Answer(Reply(DialogResult.Cancel))
        form.ToolStripMenuItemEnd.PerformClick()
        ' Cancel to the question keeps the form open; only OK closes it.
        Assert.False(form.IsDisposed)
        Answer(Reply(DialogResult.OK))
        form.ToolStripMenuItemEnd.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub OnePlayerUnmarkedPlaysRoundAfterRound()
        Dim form As Form1 = StartGame({"Solo"}, "", startValue:=100)
        Try
            Turn(form, 20, 20, 20)
            ' With one player each turn completes a round, so the row is accepted and a new one
            ' added after every turn.
            Assert.Equal(2, GameData.Rows.Count)
            Assert.Equal(40, Cell(0, "Punkte Solo"))
            Assert.Equal("Solo", theGame.getCurrentPLayer.Name)
            ' The single remainder box lines up with the grid's left edge.
            Assert.Equal(form.DGV1.Left, form.Controls("TB_Stand_Solo").Left)
            Answer(Sub(dialog) DirectCast(dialog, Form_DlgEndGame).CMD_NewGame.PerformClick())
            ' 20 + 20 takes the 40 left to 0 before the third dart; the end dialog's New Game sets
            ' the remainder back to 100.
            Turn(form, 20, 20)
            Assert.Equal("100", form.Controls("TB_Stand_Solo").Text)
        Finally
            CloseForm(form)
        End Try
    End Sub

End Class

''' <summary>
''' When rounds are accepted, where the last remainder is read from, and which text counts as a
''' number.
''' </summary>
Public Class GameRulesTests

    <Fact>
    Public Sub RoundIsAcceptedOnceEveryPlayerHasThrown()
        ' Run in both capture modes: three darts of 20, or one value of 60.
        For Each capture As Cl_Game.enuCaptureMode In {Cl_Game.enuCaptureMode.PerSingleDartValue, Cl_Game.enuCaptureMode.PerAllDartValue}
            Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna", capture)
            Dim darts As Integer() = If(capture = Cl_Game.enuCaptureMode.PerAllDartValue, {60}, {20, 20, 20})
            Try
                Turn(form, darts)
                ' After Anna's turn alone the row stays Added: the round is not accepted until
                ' Bert has thrown.
                Assert.Equal(DataRowState.Added, GameData.Rows(0).RowState)
                Turn(form, darts)
                Assert.Equal(2, GameData.Rows.Count)
                ' Bert's turn accepts row 0, which turns Unchanged, and adds row 1; the header
                ' counts rounds, so Anna starts round 1.
                Assert.Equal(DataRowState.Unchanged, GameData.Rows(0).RowState)
                Assert.Equal("Anna 1", form.GroupBoxDarts.Text)
            Finally
                CloseForm(form)
            End Try
        Next
    End Sub

    <Fact>
    Public Sub LastPointsComeFromTheLastAcceptedRound()
        Dim form As Form1 = StartGame({"Anna", "Bert"}, "Anna", Cl_Game.enuCaptureMode.PerAllDartValue)
        Try
            Assert.Equal(501, getLastPointsOfCurrentPlayer())
            Press(form.TB_Dart1, "60")
            Press(form.TB_Dart1, "45")
            ' Anna's 60 and Bert's 45 close round 0, so Anna's last points are 501 - 60 = 441.
            Assert.Equal(441, getLastPointsOfCurrentPlayer())
            Press(form.TB_Dart1, "100")
            ' Anna's 100 stays in an Added row that is skipped; Bert is to throw, and his last
            ' accepted remainder is 501 - 45 = 456.
            Assert.Equal(456, getLastPointsOfCurrentPlayer())
        Finally
            CloseForm(form)
        End Try
    End Sub

    <Fact>
    Public Sub DecodeContentTakesOnlyWholeNumbers()
        Assert.Equal(0, decodeContent("0"))
        Assert.Equal(60, decodeContent("60"))
        ' NumberStyles.None allows no sign, whitespace or decimal point, 99999999999 overflows
        ' Integer and the empty string does not parse, so each gives -1.
        For Each text As String In {"", "x", "-5", "+5", "1.5", " 5", "99999999999"}
            Assert.Equal(-1, decodeContent(text))
        Next
    End Sub

End Class
