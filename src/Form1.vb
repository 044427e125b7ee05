Imports System.Media
Imports System.Globalization
Imports System.ComponentModel

Public Class Form1
    Private currWurf As Cl_Wurf
    Private currRow As DataRow

    Dim editMode As Boolean = False
    'an enum only needed to indicate what reason caused the requested sound to play
    Public Enum SoundReason
        finished
        busted
        other
    End Enum

    'declare this as member because I need it at various places. This is the font which I finally chose and with which I work.
    Private myFont As Font

    'this cell has to be known to reset its cursor
    Private oldCurrentCell As DataGridViewCell
#Region "init form"
    'select a new color schema and act accordingly
    Private Sub setColors(ByVal schemaName As String)

        'set the colorschema passed as parameter
        colorList.selectColorSchema(schemaName)
        'reset the color pointer of the list since we loop over theGame and get the color one from colorlist via nextColor
        colorList.resetColorIndex()

        ' Layout is suspended while every control is recoloured, so it is laid out once at the
        ' end.
        Me.SuspendLayout()
        'set backcolors
        Me.BackColor = colorList.getCurrentColorSchema.getControlColor
        DGV1.BackgroundColor = Me.BackColor

        'set backcolor for all player objects and the set color of all contols connected with them
        For Each player As Cl_Player In theGame
            'gives player.BackColor a new color
            player.BackColor = colorList.nextBackColor(Color.Red)

            'loop over datagridviewcolumns to set the color for the right player
            For Each col As DataGridViewColumn In DGV1.Columns
                ' Matches every column named after the player: its D1, D2, D3, Wurf and Punkte
                ' columns.
                If col.Name.Split(New Char() {" "c}, 2)(1) = player.Name Then
                    col.DefaultCellStyle.BackColor = player.BackColor
                    col.DefaultCellStyle.ForeColor = colorList.getFontColor(Color.Red)
                    col.HeaderCell.Style.BackColor = player.BackColor
                    col.HeaderCell.Style.ForeColor = colorList.getFontColor(Color.Red)
                End If
            Next
            'loop over items (controls) of groupboxSchnitt and check if the control is a textbox and has to be adjusted
            For Each tbAverage As Control In GroupBoxSchnitt.Controls
                If TypeOf tbAverage Is TextBox AndAlso (tbAverage.Name = "TB_Schnitt_" & player.Name OrElse tbAverage.Name = "TB_Schnitt_Value_" & player.Name) Then
                    tbAverage.BackColor = player.BackColor
                    tbAverage.ForeColor = colorList.getFontColor(Color.Red)
                End If
            Next

            'find the appropriate textbox for the actual player and set its backcolor
            If Me.Controls.ContainsKey("TB_Stand_" & player.Name) Then
                Me.Controls("TB_Stand_" & player.Name).ForeColor = colorList.getFontColor(Color.Red)
                Me.Controls("TB_Stand_" & player.Name).BackColor = player.BackColor
            End If
        Next

        'set the rest of the controls 
        GroupBoxSchnitt.ForeColor = colorList.getFontColor(Color.Black)

        GroupBoxFinish.ForeColor = colorList.getFontColor(Color.Black)
        TextBoxFinish.ForeColor = colorList.getFontColor(Color.Black)

        MenuStrip1.BackColor = colorList.getCurrentColorSchema.getControlColor
        MenuStrip1.ForeColor = colorList.getFontColor(Color.Black)
        ' Every top-level menu item must be a ToolStripMenuItem, since the loop variable has that
        ' type; drop-down entries may also be separators, which are coloured too.
        For Each item As ToolStripMenuItem In MenuStrip1.Items 'Zuerst die Kategorie Elemente "Datei" und "Bearbeiten" -
            item.BackColor = colorList.getCurrentColorSchema.getControlColor 'Hintergrundfarbe
            item.ForeColor = colorList.getFontColor(Color.Black) 'Schriftfarbe
            For Each Eintrag As Object In item.DropDownItems
                If TypeOf (Eintrag) Is ToolStripMenuItem Then
                    DirectCast(Eintrag, ToolStripMenuItem).BackColor = colorList.getCurrentColorSchema.getControlColor
                    DirectCast(Eintrag, ToolStripMenuItem).ForeColor = colorList.getFontColor(Color.Black)
                ElseIf TypeOf (Eintrag) Is ToolStripSeparator Then
                    DirectCast(Eintrag, ToolStripSeparator).BackColor = colorList.getCurrentColorSchema.getControlColor
                    DirectCast(Eintrag, ToolStripSeparator).ForeColor = colorList.getFontColor(Color.Black)
                End If
            Next
        Next

        GroupBoxDarts.ForeColor = colorList.getFontColor(Color.Black)

        TB_Dart1.Text = ""
        TB_Dart1.BackColor = theGame.getCurrentPLayer.BackColor
        TB_Dart1.ForeColor = colorList.getFontColor(Color.Black)

        TB_Dart2.Text = ""
        TB_Dart2.BackColor = theGame.getCurrentPLayer.BackColor
        TB_Dart2.ForeColor = colorList.getFontColor(Color.Black)

        TB_Dart3.Text = ""
        TB_Dart3.BackColor = theGame.getCurrentPLayer.BackColor
        TB_Dart3.ForeColor = colorList.getFontColor(Color.Black)

        ' Stand boxes exist only with six or fewer players, hence the check.
        If Me.Controls.ContainsKey("TB_Stand_" + theGame.getCurrentPLayer.Name) Then
            highLightTB_Stand(DirectCast(Controls("TB_Stand_" + theGame.getCurrentPLayer.Name), TextBox), False)
        End If

        TextBoxFinish.BackColor = theGame.getCurrentPLayer.BackColor
        Me.ResumeLayout()
        Me.Refresh()

        ' Stored in the settings so the chosen schema survives a restart; the settings are written
        ' on FormClosing.
        My.Settings.colorSchema = schemaName
    End Sub

    'set all control to initial state but have some without (object been ) reset
    Public Sub setInitValues(Optional ByVal losername As String = "")
        Dim tb_schnitt As TextBox
        Dim tb_schnitt_value As TextBox

        'set backcolor of the form
        Me.BackColor = colorList.getCurrentColorSchema.getControlColor
        DGV1.BackgroundColor = Me.BackColor

        'beim ersten Aufruf muss Höhe>38 sein
        myFont = New Font("Verdana", IIf(Me.Height \ 38 <= 0, 2, Me.Height \ 38))

        'set true type font for schnitt
        GroupBoxSchnitt.SuspendLayout()
        ' myFont has the form height divided by 38, integer division, as its size, at least 2.
        ' Example: at the minimum form height of 521 the font is 13 points.
        GroupBoxSchnitt.Font = myFont
        GroupBoxSchnitt.ForeColor = colorList.getFontColor(Color.Black)
        'delete all controls from groupboxschnitt in order to prepare for new players.
        GroupBoxSchnitt.Controls.Clear()
        Dim g As Graphics = Me.CreateGraphics

        For Each player As Cl_Player In theGame
            'create a textbox for the player name
            'dim a new instance in each loop      
            tb_schnitt = New TextBox
            tb_schnitt.Name = "TB_Schnitt_" & player.Name
            tb_schnitt.BackColor = player.BackColor
            tb_schnitt.ForeColor = colorList.getFontColor(Color.Black)
            tb_schnitt.BorderStyle = BorderStyle.FixedSingle
            GroupBoxSchnitt.Controls.Add(tb_schnitt)

            'create a textbox for the average value
            'dim a new instance in each loop
            tb_schnitt_value = New TextBox
            tb_schnitt_value.Name = "TB_Schnitt_Value_" & player.Name
            tb_schnitt_value.BackColor = player.BackColor
            tb_schnitt_value.ForeColor = colorList.getFontColor(Color.Black)
            tb_schnitt_value.TextAlign = HorizontalAlignment.Right
            ' The sample "444,4" sizes the value box before any average is known; displayAverage
            ' later resizes it to the real text.
            tb_schnitt_value.Width = g.MeasureString("444,4", myFont).Width
            tb_schnitt_value.BorderStyle = BorderStyle.None
            GroupBoxSchnitt.Controls.Add(tb_schnitt_value)
            displayAverage(player)
        Next
        GroupBoxSchnitt.ResumeLayout(True)

        'set the datagridview
        'binding source is defined in the module
        DGV1.SuspendLayout()
        ' The grid must be bound before the columns below can be looked up by name. Its last row,
        ' a real row of GameData, takes the input of the round.
        GameData.Rows.Add(GameData.NewRow())
        DGV1.DataSource = GameData

        'hide columns for single points and set colors for the player columns
        For Each player As Cl_Player In theGame
            If player IsNot Nothing Then
                DGV1.Columns.Item("D1 " & player.Name).Visible = False
                DGV1.Columns.Item("D2 " & player.Name).Visible = False
                DGV1.Columns.Item("D3 " & player.Name).Visible = False

                'set backcolor for rest of playerspecific columns 
                DGV1.Columns.Item("Wurf " & player.Name).DefaultCellStyle.BackColor = player.BackColor
                DGV1.Columns.Item("Wurf " & player.Name).DefaultCellStyle.ForeColor = colorList.getFontColor(Color.Black)
                DGV1.Columns.Item("Wurf " & player.Name).ReadOnly = True

                DGV1.Columns.Item("Punkte " & player.Name).DefaultCellStyle.BackColor = player.BackColor
                DGV1.Columns.Item("Punkte " & player.Name).DefaultCellStyle.ForeColor = colorList.getFontColor(Color.Black)
                DGV1.Columns.Item("Punkte " & player.Name).ReadOnly = True
                'set backcolor for header
                DGV1.Columns.Item("Punkte " & player.Name).HeaderCell.Style.BackColor = player.BackColor
                DGV1.Columns.Item("Wurf " & player.Name).HeaderCell.Style.BackColor = player.BackColor
                DGV1.Columns.Item("Punkte " & player.Name).HeaderCell.Style.ForeColor = colorList.getFontColor(Color.Black)
                DGV1.Columns.Item("Wurf " & player.Name).HeaderCell.Style.ForeColor = colorList.getFontColor(Color.Black)
            End If
        Next

        DGV1.ResumeLayout()

        'adjust finishmode title
        If theGame.DoubleOut AndAlso Not GroupBoxFinish.Text.EndsWith(" DblOut") Then
            ' setInitValues runs again for every new game, so the suffix is added only if it is
            ' not there yet.
            GroupBoxFinish.Text &= " DblOut"
        End If

        'adjust averageMode title
        If Not (GroupBoxSchnitt.Text.EndsWith(" p.D.") Or GroupBoxSchnitt.Text.EndsWith(" p.W.")) Then
            ' Same guard as for the finish title: the mode suffix is added once only.
            If theGame.AverageMode = Cl_Game.enuAverageMode.AveragePerDart Then
                GroupBoxSchnitt.Text &= " p.D."
            Else
                GroupBoxSchnitt.Text &= " p.W."
            End If
        End If

        'stand indication below the datagridview, so PlayerCount cannot be greater 6
        If theGame.PlayerCount <= 6 Then
            ' Stand boxes sit in one row below the grid, and layoutControls sizes their font with
            ' 7 minus the player count, which needs six players or fewer.
            For Each player As Cl_Player In theGame
                'check if textbox with that name still exists in the control of the form, if so set highLight to initial state
                If Not Me.Controls.ContainsKey("TB_Stand_" & player.Name) Then
                    'create a new instance of textbox and add it to the form
                    Dim tb_Stand As New TextBox
                    tb_Stand.BorderStyle = BorderStyle.FixedSingle
                    tb_Stand.Location = New Point(0, 0)
                    tb_Stand.Name = "TB_Stand_" & player.Name
                    tb_Stand.Size = New Size(119, 20)
                    tb_Stand.Text = theGame.startWert.ToString
                    tb_Stand.BackColor = player.BackColor
                    tb_Stand.ForeColor = colorList.getFontColor(Color.Black)
                    Me.Controls.Add(tb_Stand)
                Else
                    ' Stand boxes from the previous game are reused and only reset.
                    highLightTB_Stand(DirectCast(Controls("TB_Stand_" & player.Name), TextBox), True)
                    Me.Controls("TB_Stand_" & player.Name).Text = theGame.startWert.ToString
                End If
            Next
        End If

        Me.Refresh()

        'set controls of gb and textbox to defaults
        GroupBoxFinish.ForeColor = colorList.getFontColor(Color.Black)
        TextBoxFinish.ForeColor = colorList.getFontColor(Color.Black)
        MenuStrip1.BackColor = colorList.getCurrentColorSchema.getControlColor

        MenuStrip1.ForeColor = colorList.getFontColor(Color.Black)
        For Each item As ToolStripMenuItem In MenuStrip1.Items 'Zuerst die Kategorie Elemente "Datei" und "Bearbeiten" -
            item.BackColor = colorList.getCurrentColorSchema.getControlColor 'Hintergrundfarbe 
            item.ForeColor = colorList.getFontColor(Color.Black)
            For Each Eintrag As Object In item.DropDownItems
                If TypeOf (Eintrag) Is ToolStripMenuItem Then
                    DirectCast(Eintrag, ToolStripMenuItem).BackColor = colorList.getCurrentColorSchema.getControlColor
                    DirectCast(Eintrag, ToolStripMenuItem).ForeColor = colorList.getFontColor(Color.Black)
                End If
            Next
        Next


        GroupBoxDarts.ForeColor = colorList.getFontColor(Color.Black)

        ' An empty name means a fresh start with the game's current player; otherwise the named
        ' player, the loser of the last game, begins.
        If losername = "" Then
            ' Set the start cell for new data 
            DGV1.CurrentCell = DGV1.Rows(DGV1.RowCount - 1).Cells("Wurf " & theGame.getCurrentPLayer.Name)
            ' RowCount includes the new row used for input, so RowCount - 1 is the number of rows
            ' already entered.
            GroupBoxDarts.Text = abbreviateText(GroupBoxDarts.Width, Me.CreateGraphics, theGame.getCurrentPLayer.Name, GroupBoxDarts.Font, GroupBoxDarts.Width \ 3) & " " & (DGV1.RowCount - 1).ToString
        Else
            ' Must be set before the start cell and the dart box colours, which all follow the
            ' current player.
            theGame.setCurrentplayer = losername
            ' Set the start cell for new data
            DGV1.CurrentCell = DGV1.Rows(DGV1.RowCount - 1).Cells("Wurf " & losername)
            GroupBoxDarts.Text = abbreviateText(GroupBoxDarts.Width, Me.CreateGraphics, losername, GroupBoxDarts.Font, GroupBoxDarts.Width \ 3) & " " & (DGV1.RowCount - 1).ToString
        End If


        'reset the dart input textboxes
        TB_Dart1.Text = ""
        TB_Dart1.BackColor = theGame.getCurrentPLayer.BackColor
        TB_Dart1.ForeColor = colorList.getFontColor(Color.Black)

        TB_Dart2.Text = ""
        TB_Dart2.BackColor = theGame.getCurrentPLayer.BackColor
        TB_Dart2.ForeColor = colorList.getFontColor(Color.Black)

        TB_Dart3.Text = ""
        TB_Dart3.BackColor = theGame.getCurrentPLayer.BackColor
        TB_Dart3.ForeColor = colorList.getFontColor(Color.Black)

        TB_Dart1.Focus()
        If theGame.CaptureMode = Cl_Game.enuCaptureMode.PerAllDartValue Then
            ' With total entry only TB_Dart1 is used.
            TB_Dart2.Visible = False
            TB_Dart3.Visible = False
        End If

        'highlight the stand of the current player
        If Me.Controls.ContainsKey("TB_Stand_" & theGame.getCurrentPLayer.Name) Then
            highLightTB_Stand(DirectCast(Controls("TB_Stand_" & theGame.getCurrentPLayer.Name), TextBox), False)
        End If
        ' Every player starts at the start value; findloser reads these values after a game.
        resetPointsAfterDarts()

    End Sub

    'initialize the information about the player´s score (needed for bust handling)
    Private Sub resetPointsAfterDarts()
        For Each Player As Cl_Player In theGame
            Player.PointsAfterDarts = theGame.startWert
        Next
    End Sub

#End Region
    'on exit save the settings
    Private Sub Form1_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        My.Settings.Save()
    End Sub

    'start adjustment of size of DGV side after full resizeing or maximizing the form
    Private Sub Form1_ResizeEnd(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd
        layoutControls()
    End Sub

#Region "Adjust all GUI metrics"
    'adjusts all GUI elements while the form's size is changed
    Private Sub Form1_SizeChanged(sender As Object, e As System.EventArgs) Handles Me.SizeChanged
        layoutControls()
    End Sub

    ''' <summary>
    ''' Lays out all controls from the client size: the grid fills the right 80 percent and the
    ''' group boxes stack on the left. Runs on every size change and at the end of a resize.
    ''' </summary>
    Private Sub layoutControls()
        DGV1.SuspendLayout()

        'set datagridview
        DGV1.Top = Me.ClientRectangle.Top + MenuStrip1.Height
        ' Example: a client width of 954 gives Left 191 and Width 751.
        DGV1.Left = CInt(Me.ClientRectangle.Width / 100 * 20)
        DGV1.Width = CInt(Me.ClientRectangle.Width / 100 * 80) - 12
        DGV1.Height = Me.ClientRectangle.Height - MenuStrip1.Height - 12
        DGV1.ResumeLayout()

        'set true type font for datagridview and other controls used here
        myFont = New Font("Verdana", IIf(Me.Height \ 38 <= 0, 2, Me.Height \ 38))

        DGV1.DefaultCellStyle.Font = myFont
        DGV1.DefaultCellStyle.ForeColor = Color.Black
        DGV1.ColumnHeadersDefaultCellStyle.Font = myFont
        DGV1.ColumnHeadersDefaultCellStyle.ForeColor = Color.Black
        ' Mono does not fit rows and headers to a new font and draws no text they cannot hold.
        DGV1.RowTemplate.Height = myFont.Height + 6
        DGV1.ColumnHeadersHeight = DGV1.RowTemplate.Height
        For Each row As DataGridViewRow In DGV1.Rows
            row.Height = DGV1.RowTemplate.Height
        Next

        'set GroupBoxDarts
        GroupBoxDarts.Font = myFont
        GroupBoxDarts.Top = Me.ClientRectangle.Top + MenuStrip1.Height
        GroupBoxDarts.Left = Me.ClientRectangle.Left + 10
        GroupBoxDarts.Width = DGV1.Left - 20
        GroupBoxDarts.Height = CInt(Me.ClientRectangle.Height * 0.25 + myFont.Height)

        '###########################################################
        'part dart input
        '###########################################################
        'set textboxes in GroupBoxDarts
        TB_Dart1.Top = GroupBoxDarts.ClientRectangle.Top + myFont.Height
        ' The three dart boxes share the box's client height, less half a font height, in equal
        ' steps.
        Dim tbHeight As Integer = CInt((GroupBoxDarts.ClientRectangle.Height - (myFont.Height / 2)) / 3)
        TB_Dart2.Top = TB_Dart1.Top + tbHeight
        TB_Dart3.Top = TB_Dart2.Top + tbHeight

        TB_Dart1.Left = CInt(GroupBoxDarts.ClientRectangle.Left + GroupBoxDarts.ClientRectangle.Width / 50)
        TB_Dart2.Left = CInt(GroupBoxDarts.ClientRectangle.Left + GroupBoxDarts.ClientRectangle.Width / 50)
        TB_Dart3.Left = CInt(GroupBoxDarts.ClientRectangle.Left + GroupBoxDarts.ClientRectangle.Width / 50)

        TB_Dart1.Font = myFont
        TB_Dart2.Font = myFont
        TB_Dart3.Font = myFont

        TB_Dart1.Width = CInt(GroupBoxDarts.ClientRectangle.Width - (GroupBoxDarts.ClientRectangle.Width / 25))
        TB_Dart2.Width = CInt(GroupBoxDarts.ClientRectangle.Width - (GroupBoxDarts.ClientRectangle.Width / 25))
        TB_Dart3.Width = CInt(GroupBoxDarts.ClientRectangle.Width - (GroupBoxDarts.ClientRectangle.Width / 25))


        '###########################################################
        'end dart input, start finish output
        '###########################################################
        'set some attributes of groupboxFinish and textboxfinish
        GroupBoxFinish.Font = myFont
        GroupBoxFinish.Top = GroupBoxDarts.Top + GroupBoxDarts.Height + 10
        GroupBoxFinish.Width = DGV1.Left - 20
        GroupBoxFinish.Height = CInt(Me.ClientRectangle.Height * 0.15 + myFont.Height)

        TextBoxFinish.Top = GroupBoxFinish.ClientRectangle.Top + myFont.Height
        TextBoxFinish.Width = CInt(GroupBoxFinish.ClientRectangle.Width - (GroupBoxFinish.ClientRectangle.Width / 25))
        TextBoxFinish.Left = CInt(GroupBoxFinish.ClientRectangle.Left + GroupBoxFinish.ClientRectangle.Width / 50)
        TextBoxFinish.Height = CInt(GroupBoxFinish.ClientRectangle.Height - (myFont.Height * 1.5))

        '###########################################################
        'end finishOutput, begin average output
        '###########################################################
        'set groupBoxSchnitt
        GroupBoxSchnitt.Font = myFont
        GroupBoxSchnitt.Top = GroupBoxFinish.Top + GroupBoxFinish.Height + 10
        GroupBoxSchnitt.Width = GroupBoxFinish.Width
        ' The average box takes whatever height is left below the finish box.
        GroupBoxSchnitt.Height = Me.ClientRectangle.Height - GroupBoxFinish.Top - GroupBoxFinish.Height - 20

        '###########################################################
        'part GroupboxSchnitt
        '###########################################################
        'place the name textboxes one below the other
        Dim k As Integer = 0
        If GroupBoxSchnitt.Controls.Count > 0 Then
            ' Only textboxes may be added to GroupBoxSchnitt, since the loop variable is typed
            ' TextBox.
            For Each tbScore As TextBox In GroupBoxSchnitt.Controls
                If Not tbScore.Name.Contains("Value") Then
                    tbScore.Size = New Size(GroupBoxSchnitt.ClientRectangle.Width - 20, 20)
                    tbScore.Top = GroupBoxSchnitt.ClientRectangle.Top + myFont.Height + k
                    tbScore.Left = GroupBoxSchnitt.ClientRectangle.Left + 10
                    tbScore.Visible = True
                    tbScore.Font = myFont
                    ' k makes the next name box start 10 pixels below this one. Example: client
                    ' top 0, font height 20, top 20, height 20: k becomes 30 and the next top 50.
                    k = tbScore.Top + 10 + tbScore.Height - myFont.Height
                End If
            Next
        End If
        '###########################################################
        'make sure that the value display is in the same vertical line as the player name
        '###########################################################
        For Each tbSchnittValue As TextBox In GroupBoxSchnitt.Controls
            If tbSchnittValue.Name.Contains("Value") Then
                ' "TB_Schnitt_Value_" plus the name splits into four parts at most, so tokens(3) is
                ' the whole player name, underscores included.
                Dim tokens() As String = tbSchnittValue.Name.Split(New Char() {"_"c}, 4)
                Dim tb_schnitt As TextBox = DirectCast(GroupBoxSchnitt.Controls("TB_Schnitt_" & tokens(3)), TextBox)
                tbSchnittValue.Top = tb_schnitt.Top + 2
                tbSchnittValue.Left = tb_schnitt.Left + tb_schnitt.Width - tbSchnittValue.Width - 2
                ' The value box overlaps the right end of its name box, so it is brought to the
                ' front.
                tbSchnittValue.BringToFront()
            End If
        Next
        '###########################################################
        '                adjust stand indication
        '###########################################################

        Dim tbStand As New TextBox

        ' tbStand stays an unnamed new textbox unless a stand box is found, so the grid is
        ' shortened below only when stand boxes exist.
        If Not IsNothing(theGame) Then
            ' True for fewer than seven players. The stand font is the base font times (7 minus
            ' the player count), bold. Example: a 13-point font and 2 players give 65 points.
            If (theGame.PlayerCount * -1) + 7 > 0 Then
                'font size grows with fewer players
                Dim fon_tbStand As New Font(myFont.Name, (myFont.Size * ((theGame.PlayerCount * -1) + 7)), FontStyle.Bold)

                'handle stand indication
                For Each control As Control In Me.Controls
                    If control.Name.StartsWith("TB_Stand") Then
                        ' "TB_Stand_" plus the name splits into three parts at most, so tokens(2)
                        ' is the whole player name.
                        Dim tokens() As String = control.Name.Split(New Char() {"_"c}, 3)

                        tbStand = DirectCast(control, TextBox)

                        tbStand.Width = CInt(DGV1.Size.Width / theGame.PlayerCount)

                        tbStand.Font = fon_tbStand
                        tbStand.TextAlign = HorizontalAlignment.Center
                        ' Each stand box gets its player's slice of the grid width. Example: grid
                        ' at 191, width 750, 3 players, player number 1: Left 441.
                        tbStand.Left = CInt(DGV1.Left + (theGame(tokens(2)).PlayerNumber * DGV1.Width) / theGame.PlayerCount)
                        tbStand.Top = Me.Height - tbStand.Height - MenuStrip1.Height - 24
                    End If
                Next
            End If
        End If
        'set DGV height dependent on the stand display
        If tbStand.Name.StartsWith("TB_Stand") Then
            ' The grid gives up the height of the stand row so the stand boxes sit below it.
            DGV1.Height = Me.ClientRectangle.Height - MenuStrip1.Height - 12 - tbStand.Height
        End If

        Me.PerformLayout()
    End Sub

#End Region


#Region "business"

    'all GUI logic for average handling in one sub()
    Private Sub displayAverage(ByVal player As Cl_Player)
        'find control for Average for actual player
        Dim tb_schnitt As TextBox = DirectCast(GroupBoxSchnitt.Controls("TB_Schnitt_" & player.Name), TextBox)
        Dim grphcs As Graphics = tb_schnitt.CreateGraphics

        Dim isPerDart As Boolean
        If theGame.AverageMode = Cl_Game.enuAverageMode.AveragePerDart Then
            isPerDart = True
        Else
            isPerDart = False
        End If

        'set local textbox var and measure the value string with the actually used font
        Dim tb_schnitt_value As TextBox = DirectCast(GroupBoxSchnitt.Controls("TB_Schnitt_Value_" & player.Name), TextBox)
        ' F1 with the invariant culture gives one decimal and a dot, so 45.333 shows as "45.3";
        ' the box is sized to that exact text in the current font.
        tb_schnitt_value.Width = CInt(grphcs.MeasureString(player(isPerDart).ToString("F1", CultureInfo.InvariantCulture), myFont).Width)

        tb_schnitt_value.Left = tb_schnitt.Left + tb_schnitt.Width - tb_schnitt_value.Width - 2
        If theGame.getCurrentPLayer.NumOfScores > 0 Then

            ' all kind of assessments on name length are made in abbreviateText()
            tb_schnitt.Text = abbreviateText(tb_schnitt.Width, grphcs, player.Name, tb_schnitt_value.Font, tb_schnitt_value.Width)
            tb_schnitt_value.Text = player(isPerDart).ToString("F1", CultureInfo.InvariantCulture)
        Else
            tb_schnitt.Text = abbreviateText(tb_schnitt.Width, grphcs, player.Name, tb_schnitt_value.Font, tb_schnitt_value.Width)
            tb_schnitt_value.Text = player(isPerDart).ToString("F1", CultureInfo.InvariantCulture)
        End If
        tb_schnitt_value.Refresh()
        grphcs.Dispose()
    End Sub

    'used by displayAverage()
    Private Function abbreviateText(ByVal width As Integer, ByVal gra As Graphics, ByVal textToAbbreviate As String, ByVal thefont As Font, Optional ByVal tbValueWidth As Integer = 0) As String
        ' Returns the text unchanged if it fits, with a trailing space, into width minus
        ' tbValueWidth. Otherwise it drops one character at a time and appends a dot until the
        ' rest fits, and stops early once the result is three characters or fewer. Example:
        ' "ABCDEFGH" that is too wide may become "ABCD.".
        Dim textToShow As String = ""
        Dim mySize As SizeF
        mySize = gra.MeasureString(textToAbbreviate & " ", thefont)
        ' tbValueWidth reserves room for the value shown in the same row.
        Dim max As Integer = width - tbValueWidth
        If mySize.Width <= max Then
            Return textToAbbreviate
        End If
        While mySize.Width > max
            textToAbbreviate = textToAbbreviate.Substring(0, textToAbbreviate.Length - 1)
            textToShow = textToAbbreviate & "."
            If textToShow.Length <= 3 Then
                Return textToShow
            End If
            mySize = gra.MeasureString(textToAbbreviate, thefont)
        End While
        Return textToShow
    End Function

    'I want to have the average values right all time so keep this neat method
    Private Sub resetAverage()
        'reset all average values and their presentations
        For Each Player As Cl_Player In theGame
            ' The counters restart at zero, and displayAverage then shows each player's average
            ' from them.
            Player.NumOfScores = 0
            Player.SumOfScores = 0
            displayAverage(Player)
        Next
    End Sub
    Public Function GetAveragePerDart(ByRef FieldName1 As String, ByRef FieldName2 As String, ByRef FieldName3 As String, ByRef dgv As DataGridView) As Decimal

    End Function

#End Region

#Region "events"

    'catch keypress events for triggering changes and datagridview
    Private Sub TB_Dart1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_Dart1.KeyPress
        Dim lP As Integer = 0
        ' Dart one accepts Tab as well as Enter; darts two and three react to Enter only.
        If e.KeyChar = Chr(Keys.Enter) Or e.KeyChar = ChrW(Keys.Tab) Then
            'decide if we have a value (single dart or complete score)
            Dim iNumb As Integer
            iNumb = decodeContent(TB_Dart1.Text)

            ' Only non-negative results from decodeContent are booked; anything else leaves the
            ' key unhandled and the text in place.
            If iNumb >= 0 Then
                lP = getLastPointsOfCurrentPlayer()

                'if the user wants to enter single dart points 
                If theGame.CaptureMode = Cl_Game.enuCaptureMode.PerSingleDartValue Then
                    ' With single-dart entry the first dart is kept in D1, because the second and
                    ' third handlers add D1 (and D2) to their own dart to get Wurf and Punkte.
                    ' With total entry the D columns stay empty and hidden.
                    DGV1.Rows(DGV1.RowCount - 1).Cells("D1 " & theGame.getCurrentPLayer.Name).Value = iNumb
                End If

                'make database change 
                DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value = lP - iNumb
                'remember last status for bust situation
                theGame.getCurrentPLayer.PointsAfterDarts = lP - iNumb
                DGV1.Rows(DGV1.RowCount - 1).Cells("Wurf " & theGame.getCurrentPLayer.Name).Value = iNumb

                'Adjust stand value if there is a control allocated
                If Me.Controls.ContainsKey("TB_Stand_" & theGame.getCurrentPLayer.Name) Then
                    Me.Controls("TB_Stand_" & theGame.getCurrentPLayer.Name).Text = theGame.getCurrentPLayer.PointsAfterDarts.ToString
                End If

                'set number of scores for average calculus
                If theGame.AverageMode = Cl_Game.enuAverageMode.AveragePerDart Or theGame.CaptureMode = Cl_Game.enuCaptureMode.PerAllDartValue Then
                    ' One score per dart in per-dart mode; when the whole turn is typed at once
                    ' this entry is the whole turn, so it also counts once in per-turn mode.
                    theGame.getCurrentPLayer.NumOfScores += 1
                End If
                'set sumOfScores for average calculus
                theGame.getCurrentPLayer.SumOfScores += iNumb

                If isBusted(lP) Then
                    'play sound for busted
                    doApplause(SoundReason.busted)

                    'reset all variables which are affected by the bust and next player action 
                    If theGame.AverageMode = Cl_Game.enuAverageMode.AveragePerWurf Then
                        ' Per-turn mode counts the busted turn here, because with single-dart
                        ' entry the turn count would otherwise rise only after the third dart.
                        ' A turn typed as a whole was counted when it was booked.
                        If theGame.CaptureMode = Cl_Game.enuCaptureMode.PerSingleDartValue Then theGame.getCurrentPLayer.NumOfScores += 1
                    Else
                        ' In per-dart mode the busted dart stays counted but its points are taken
                        ' back out of the sum, so it enters the average as a zero.
                        theGame.getCurrentPLayer.SumOfScores -= iNumb
                    End If
                    displayAverage(theGame.getCurrentPLayer)
                    'accept the movement
                    If isRowFilled(DGV1.Rows(DGV1.RowCount - 1)) Then
                        ' The row is committed only when every column that matters holds a value,
                        ' so a round is accepted as a whole once its last player has thrown.
                        GameData.AcceptChanges()
                        GameData.Rows.Add(GameData.NewRow())
                    End If
                    ' After a bust the turn ends at once; the remaining darts of this player are
                    ' not entered.
                    nextPlayer()
                    e.Handled = True
                    Exit Sub
                End If

                'set special sound : applause for 180
                If CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("Wurf " & theGame.getCurrentPLayer.Name).Value) = 180 Then
                    ' 180 is the highest possible turn total and gets the short applause.
                    doApplause(SoundReason.other)
                End If

                'adjust average indication
                displayAverage(theGame.getCurrentPLayer)

                'check if checkout, say it and highlight stand 
                If CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value) = 0 Then
                    'play sound for finished
                    doApplause(SoundReason.finished)
                    'assess if there is a standanzeige for that user
                    If Me.Controls.ContainsKey("TB_Stand_" & theGame.getCurrentPLayer.Name) Then
                        'show it
                        highLightTB_Stand(DirectCast(Controls("TB_Stand_" + theGame.getCurrentPLayer.Name), TextBox), True)
                    End If

                    'accept the game otherwise question stand
                    If endGame(theGame.getCurrentPLayer.Name) Then
                        Me.Close()
                        ' A closed form has no grid left to book into.
                        If IsDisposed Then Exit Sub
                    Else
                        ' When endGame returns False a new game has already been set up inside it,
                        ' so the handler must stop here; going on would book this turn into the
                        ' fresh table and pass over the player who starts.
                        e.Handled = True
                        Exit Sub
                    End If
                End If

                'set focus to the next input
                If theGame.CaptureMode = Cl_Game.enuCaptureMode.PerSingleDartValue Then
                    ' With single-dart entry the turn goes on with dart two. With total entry the
                    ' value was the whole turn, so the round may be committed and the next player
                    ' takes over.
                    GroupBoxDarts.Controls("TB_Dart2").Focus()
                    showfinish(False)
                Else
                    'accept the movement
                    If isRowFilled(DGV1.Rows(DGV1.RowCount - 1)) Then
                        GameData.AcceptChanges()
                        GameData.Rows.Add(GameData.NewRow())
                    End If
                    nextPlayer()
                End If
                e.Handled = True
            End If

        ElseIf e.KeyChar = (".") Or e.KeyChar = (",") Then
            ' Decimal separators are swallowed so only whole points can be typed.
            e.Handled = True
            Exit Sub
        End If
    End Sub
    Private Sub TB_Dart2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_Dart2.KeyPress

        If e.KeyChar = Chr(Keys.Enter) Then
            Dim iNumb As Integer
            iNumb = decodeContent(TB_Dart2.Text)

            If iNumb >= 0 Then
                Dim lp As Integer = getLastPointsOfCurrentPlayer()

                'make database change
                DGV1.Rows(DGV1.RowCount - 1).Cells("D2 " & theGame.getCurrentPLayer.Name).Value = iNumb
                ' Example: 100 left before the turn, D1 holds 20, this dart is 19: Punkte becomes
                ' 61 and Wurf 39.
                DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value = lp - iNumb - CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("D1 " & theGame.getCurrentPLayer.Name).Value)
                ' PointsAfterDarts follows the remainder after every dart; findloser reads it when
                ' a game ends.
                theGame.getCurrentPLayer.PointsAfterDarts = CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value)
                DGV1.Rows(DGV1.RowCount - 1).Cells("Wurf " & theGame.getCurrentPLayer.Name).Value = iNumb + CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("D1 " & theGame.getCurrentPLayer.Name).Value)



                'Adjust stand value if there is a control allocated
                If Me.Controls.ContainsKey("TB_Stand_" & theGame.getCurrentPLayer.Name) Then
                    Me.Controls("TB_Stand_" & theGame.getCurrentPLayer.Name).Text = theGame.getCurrentPLayer.PointsAfterDarts.ToString
                End If

                'set sumOfScores for average calculus
                If theGame.AverageMode = Cl_Game.enuAverageMode.AveragePerDart Then
                    theGame.getCurrentPLayer.NumOfScores += 1
                End If
                theGame.getCurrentPLayer.SumOfScores += iNumb



                If isBusted(lp) Then
                    'play sound for busted
                    doApplause(SoundReason.busted)
                    If theGame.AverageMode = Cl_Game.enuAverageMode.AveragePerWurf Then
                        ' The bust ends the turn early, so per-turn mode counts it here.
                        theGame.getCurrentPLayer.NumOfScores += 1
                    Else
                        ' The busted dart counts as a zero in per-dart mode.
                        theGame.getCurrentPLayer.SumOfScores -= iNumb
                    End If
                    displayAverage(theGame.getCurrentPLayer)
                    'accept the movement
                    If isRowFilled(DGV1.Rows(DGV1.RowCount - 1)) Then
                        GameData.AcceptChanges()
                        GameData.Rows.Add(GameData.NewRow())
                    End If
                    nextPlayer()
                    showfinish(False)
                    e.Handled = True
                    Exit Sub
                End If

                'adjust average indication
                If theGame.AverageMode = Cl_Game.enuAverageMode.AveragePerDart Then
                    ' In per-turn mode the average is shown only after the third dart, once the
                    ' turn has been counted.
                    displayAverage(theGame.getCurrentPLayer)
                End If


                'check if checkout, say it and highlight stand 
                If CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value) = 0 Then
                    'play sound for finished
                    doApplause(SoundReason.finished)
                    If Me.Controls.ContainsKey("TB_Stand_" & theGame.getCurrentPLayer.Name) Then
                        highLightTB_Stand(DirectCast(Controls("TB_Stand_" + theGame.getCurrentPLayer.Name), TextBox), True)
                    End If

                    'accept the game otherwise question stand
                    If endGame(theGame.getCurrentPLayer.Name) Then
                        Me.Close()
                        ' A closed form has no grid left to book into.
                        If IsDisposed Then Exit Sub
                    Else
                        ' Same as after the first dart: the new game is already set up, so nothing
                        ' more may be booked.
                        e.Handled = True
                        Exit Sub
                    End If
                End If

                ' showfinish(False) reads the remainder from the Punkte cell of this row, so it
                ' must follow the writes above.
                showfinish(False)
                GroupBoxDarts.Controls("TB_Dart3").Focus()

                e.Handled = True
            End If

        ElseIf e.KeyChar = (".") Or e.KeyChar = (",") Then
            e.Handled = True
            Exit Sub
        End If
    End Sub
    Private Sub TB_Dart3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TB_Dart3.KeyPress
        Dim lp As Integer
        If e.KeyChar = Chr(Keys.Enter) Then
            Dim iNumb As Integer
            iNumb = decodeContent(TB_Dart3.Text)
            If iNumb >= 0 Then
                'make database change
                lp = getLastPointsOfCurrentPlayer()

                DGV1.Rows(DGV1.RowCount - 1).Cells("D3 " & theGame.getCurrentPLayer.Name).Value = iNumb
                ' Example: 100 left, D1 holds 20, D2 holds 19, this dart is 5: Punkte becomes 56
                ' and Wurf 44.
                DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value = lp - iNumb - CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("D1 " & theGame.getCurrentPLayer.Name).Value) - CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("D2 " & theGame.getCurrentPLayer.Name).Value)
                theGame.getCurrentPLayer.PointsAfterDarts = CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value)
                DGV1.Rows(DGV1.RowCount - 1).Cells("Wurf " & theGame.getCurrentPLayer.Name).Value = iNumb + CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("D1 " & theGame.getCurrentPLayer.Name).Value) + CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("D2 " & theGame.getCurrentPLayer.Name).Value)

                'Adjust stand value if there is a control allocated
                If Me.Controls.ContainsKey("TB_Stand_" & theGame.getCurrentPLayer.Name) Then
                    Me.Controls("TB_Stand_" & theGame.getCurrentPLayer.Name).Text = theGame.getCurrentPLayer.PointsAfterDarts.ToString

                    ' Passing True returns the stand to the normal font colour, since this
                    ' player's turn ends with the third dart.
                    highLightTB_Stand(DirectCast(Controls("TB_Stand_" + theGame.getCurrentPLayer.Name), TextBox), True)
                End If

                'set number of scores for average calculus
                If theGame.AverageMode = Cl_Game.enuAverageMode.AveragePerDart Then
                    theGame.getCurrentPLayer.NumOfScores += 1
                End If
                'set sumOfScores for average calculus
                theGame.getCurrentPLayer.SumOfScores += iNumb

                If isBusted(lp) Then
                    'play sound for busted
                    doApplause(SoundReason.busted)
                    If theGame.AverageMode = Cl_Game.enuAverageMode.AveragePerWurf Then
                        ' The bust ends the turn before the count at the end of this handler, so
                        ' per-turn mode counts it here.
                        theGame.getCurrentPLayer.NumOfScores += 1
                    Else
                        ' The busted dart counts as a zero in per-dart mode.
                        theGame.getCurrentPLayer.SumOfScores -= iNumb
                    End If
                    displayAverage(theGame.getCurrentPLayer)
                    'accept the movement
                    If isRowFilled(DGV1.Rows(DGV1.RowCount - 1)) Then
                        GameData.AcceptChanges()
                        GameData.Rows.Add(GameData.NewRow())
                    End If

                    nextPlayer()
                    showfinish(False)
                    e.Handled = True
                    Exit Sub
                End If

                If CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("Wurf " & theGame.getCurrentPLayer.Name).Value) = 180 Then
                    doApplause(SoundReason.other)
                End If
                'adjust average indication
                If theGame.AverageMode = Cl_Game.enuAverageMode.AveragePerWurf Then
                    ' Per-turn mode counts a full turn only here, after its third dart.
                    theGame.getCurrentPLayer.NumOfScores += 1
                End If
                displayAverage(theGame.getCurrentPLayer)

                'check if checkout, say it and highlight stand 
                If CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value) = 0 Then
                    'play sound for finished
                    doApplause(SoundReason.finished)
                    If Me.Controls.ContainsKey("TB_Stand_" & theGame.getCurrentPLayer.Name) Then
                        highLightTB_Stand(DirectCast(Controls("TB_Stand_" + theGame.getCurrentPLayer.Name), TextBox), True)
                    End If
                    'accept the game otherwise question stand
                    If endGame(theGame.getCurrentPLayer.Name) Then
                        Me.Close()
                        ' A closed form has no grid left to book into.
                        If IsDisposed Then Exit Sub

                    Else
                        ' Same as after the first dart: the new game is already set up, so nothing
                        ' more may be booked.
                        e.Handled = True
                        Exit Sub
                    End If
                End If
                'accept the movement
                If isRowFilled(DGV1.Rows(DGV1.RowCount - 1)) Then
                    GameData.AcceptChanges()
                    GameData.Rows.Add(GameData.NewRow())
                End If

                'get new player and new cell
                nextPlayer()
                showfinish(False)
                e.Handled = True
            End If

        ElseIf e.KeyChar = (".") Or e.KeyChar = (",") Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' reset False paints the stand dark red to mark the player to throw; True restores the
    ''' scheme's font colour. The default is True.
    ''' </summary>
    Private Sub highLightTB_Stand(ByVal tb As TextBox, Optional ByVal reset As Boolean = True)
        If reset = False Then
            tb.ForeColor = Color.DarkRed
        Else
            tb.ForeColor = colorList.getFontColor(Color.Black)
        End If
    End Sub

    'handle all necessary stuff for next player
    Private Sub nextPlayer()
        ' The stand of the player whose turn ends goes back to the normal font colour; a turn
        ' typed as a whole or a bust never reaches the third dart, which does this too.
        If Me.Controls.ContainsKey("TB_Stand_" & theGame.getCurrentPLayer.Name) Then
            highLightTB_Stand(DirectCast(Controls("TB_Stand_" & theGame.getCurrentPLayer.Name), TextBox), True)
        End If
        ' The next player must be set first, because every line below reads getCurrentPLayer for
        ' the cell, the colours and the title.
        theGame.setNextPLayer()
        ' set datagridview cell to the next player
        DGV1.CurrentCell = DGV1.Rows(DGV1.RowCount - 1).Cells("Wurf " & theGame.getCurrentPLayer.Name)

        'reset all textboxes of darts to empty and set new backcolor
        TB_Dart1.Text = ""
        TB_Dart1.BackColor = theGame.getCurrentPLayer.BackColor
        TB_Dart2.Text = ""
        TB_Dart2.BackColor = theGame.getCurrentPLayer.BackColor
        TB_Dart3.Text = ""
        TB_Dart3.BackColor = theGame.getCurrentPLayer.BackColor

        Using g As Graphics = Me.CreateGraphics
            GroupBoxDarts.Text = abbreviateText(GroupBoxDarts.Width, g, theGame.getCurrentPLayer.Name, GroupBoxDarts.Font, GroupBoxDarts.Width \ 3) & " " & (DGV1.RowCount - 1).ToString
        End Using

        'Adjust stand value if there is a control allocated
        If Me.Controls.ContainsKey("TB_Stand_" & theGame.getCurrentPLayer.Name) Then
            highLightTB_Stand(DirectCast(Controls("TB_Stand_" + theGame.getCurrentPLayer.Name), TextBox), False)
        End If

        TB_Dart1.Focus()
        ' True makes showfinish take the remainder from the table, since the new player has no
        ' value in the input row yet.
        showfinish(True)
    End Sub

    'checks if the actual player is busted and returns the result
    Private Function isBusted(ByVal lastPoints As Integer) As Boolean
        ' A turn busts when the remaining score drops below zero, or when exactly 1 is left in
        ' double-out mode, since 1 cannot be finished on a double. The Punkte cell of the input
        ' row must already hold the new remainder, which is why every key handler writes it before
        ' calling this.
        If (CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value) < 0) Or (CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value) = 1 And theGame.DoubleOut) Then

            ' Every cell of the current player's columns in the input row is zeroed, and Punkte is
            ' set back to lastPoints on each pass, so the zeroing of the Punkte column itself
            ' never remains. Example: 40 left, darts of 20 and 25 give -5; afterwards the player's
            ' D and Wurf cells hold 0 and Punkte holds 40.
            'reset all to zero
            For iColumn As Integer = 0 To DGV1.Columns.Count - 1
                ' The name follows the first space of the column name, so "Tom" leaves "Big Tom" alone.
                If DGV1.Rows(DGV1.RowCount - 1).Cells(iColumn).OwningColumn.Name.Split(New Char() {" "c}, 2)(1) = theGame.getCurrentPLayer.Name Then
                    DGV1.Rows(DGV1.RowCount - 1).Cells(iColumn).Value = 0
                End If
                'restore the points before the turn
                DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value = lastPoints

            Next

            ' findloser reads the remainder from here, so it goes back too.
            theGame.getCurrentPLayer.PointsAfterDarts = lastPoints
            If Me.Controls.ContainsKey("TB_Stand_" & theGame.getCurrentPLayer.Name) Then
                Me.Controls("TB_Stand_" & theGame.getCurrentPLayer.Name).Text = lastPoints.ToString
            End If
            Return True
        Else
            Return False
        End If
    End Function

    'returns true if all relevant cells of the given row are filled
    Private Function isRowFilled(ByVal row As DataGridViewRow) As Boolean
        ' With single-dart entry every cell of the row must be filled. With total entry the hidden
        ' D1, D2 and D3 columns, recognised by their leading "D", are left out because they are
        ' never written.
        If theGame.CaptureMode = Cl_Game.enuCaptureMode.PerSingleDartValue Then
            'loop through all columns
            For i As Integer = 0 To row.Cells.Count - 1
                If IsDBNull(row.Cells(i).Value) Then
                    Return False
                End If
            Next
        Else
            'if darts are captured as a sum skip the single dart columns starting with D
            For i As Integer = 0 To row.Cells.Count - 1
                If Not DGV1.Columns(row.Cells(i).ColumnIndex).Name.StartsWith("D") Then
                    If IsDBNull(row.Cells(i).Value) Then
                        Return False
                    End If
                End If
            Next
        End If

        Return True
    End Function
    'shows the best checkout by finding it in the finish list
    Private Sub showfinish(ByVal useLastPointsFromTable As Boolean)
        ' True at the start of a turn, where the remainder comes from the table; False during
        ' input, where it comes from the Punkte cell of the input row.
        Dim lP As Integer
        If useLastPointsFromTable Then
            'for inits
            lP = getLastPointsOfCurrentPlayer()
        Else
            'for user input
            If IsDBNull(DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value) Then
                ' While that cell is still empty nothing is looked up and the last suggestion
                ' stays in the box.
                Exit Sub
            Else
                lP = CInt(DGV1.Rows(DGV1.RowCount - 1).Cells("Punkte " & theGame.getCurrentPLayer.Name).Value)
            End If

        End If


        finishList.findFinish(lP, TextBoxFinish.Text)

        TextBoxFinish.BackColor = theGame.getCurrentPLayer.BackColor
    End Sub



    'shows the end game dialog: DialogResult.Cancel ends the application,
    'otherwise a new game is started with the loser beginning
    Private Function endGame(ByVal winnerName As String) As Boolean
        ' Returns True only when the dialog is cancelled, which the caller answers by closing the
        ' form. Any other result starts a new game in place and returns False.
        Dim mydlg As New Form_DlgEndGame
        mydlg.LabelWinner.Font = myFont
        mydlg.LabelWinner.Text = "Gewinner:  " + winnerName

        If mydlg.ShowDialog() = DialogResult.Cancel Then
            mydlg.Dispose()
            Return True
        Else
            mydlg.Dispose()
            initApp()
            ' findloser must run before setInitValues, because setInitValues ends by resetting
            ' every PointsAfterDarts to the start value and the leftover points would be lost.
            Dim loser As String = findloser()
            setInitValues(loser)
            layoutControls()
            Return False
        End If
    End Function

    ''' <summary>
    ''' The player with the most points left begins the next game. With equal points the first of
    ''' them in theGame keeps the lead, because the comparison is strict. With one player that
    ''' player always begins.
    ''' </summary>
    Private Function findloser() As String
        Dim Punkte As Integer = 0
        Dim loserName As String = ""
        If theGame.PlayerCount = 1 Then
            Return theGame(0).Name
        Else
            For Each player As Cl_Player In theGame
                If Not player Is Nothing Then
                    If Punkte < player.PointsAfterDarts Then
                        Punkte = player.PointsAfterDarts
                        loserName = player.Name
                    End If
                End If
            Next
            MessageBox.Show(loserName + " hatte die meisten Punkte übrig." + ControlChars.CrLf + "Sie/Er beginnt jetzt.")
        End If

        Return loserName
    End Function

#Region "init"
    ''' <summary>
    ''' Order matters: setInitValues creates the average textboxes, layoutControls lays them out,
    ''' and resetAverage looks them up by name through displayAverage.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        initColorMenu()

        setInitValues()

        layoutControls()

        resetAverage()


    End Sub


#End Region
#End Region
#Region "MenuStuff"

    ''' <summary>
    ''' The menu is rebuilt from scratch each time, so schemas added in the edit dialog appear. Each
    ''' item's Name is its schema name, which applyColorSchema_Click passes on.
    ''' </summary>
    Private Sub initColorMenu()
        ToolStripMenuItemColors.DropDownItems.Clear()


        For Each e As Cl_Colors.Cl_DartColorSchema In colorList.ColorSchemas
            'es darf nur eingefügt werden, wenn das schema noch nicht darinnen ist, falls es neu ist
            If Not ToolStripMenuItemColors.DropDownItems.ContainsKey(e.SchemaName) Then
                'zuerst werden die DownItems für das jeweilige Schema angelegt
                Dim ToolStripItemSchema As New ToolStripMenuItem(e.SchemaName, Nothing, New EventHandler(AddressOf applyColorSchema_Click), e.SchemaName)

                ' Items are keyed by schema name, so a second schema with the same name gets no
                ' extra entry.
                ToolStripMenuItemColors.DropDownItems.Add(ToolStripItemSchema)
            End If
        Next
        'Nun wird der ÄNDERN/Erstellen Punkt angelegt und hinzugefügt
        Dim ToolStripItemChangeColor As New ToolStripMenuItem("Bearbeiten", Nothing, New EventHandler(AddressOf editColorSchema_Click), colorList.getCurrentColorSchema.SchemaName)
        Dim ToolStripSperator As New ToolStripSeparator
        ToolStripSperator.Padding = New Padding(10)
        ToolStripMenuItemColors.DropDownItems.Add(ToolStripSperator)
        ToolStripMenuItemColors.DropDownItems.Add(ToolStripItemChangeColor)

    End Sub
    'if a Farbschema link is clicked set colors from Cl_Colors class by calling sub setColors(string schemename)
    Private Sub applyColorSchema_Click(sender As Object, e As System.EventArgs)
        setColors(DirectCast(sender, ToolStripMenuItem).Name)
    End Sub

    Private Sub editColorSchema_Click(sender As Object, e As System.EventArgs)
        ' The current schema name is kept before the dialog so the same schema can be selected
        ' again after the menu is rebuilt.
        Dim schemaName As String = colorList.getCurrentColorSchema.SchemaName

        Dim mydlg = New Form_Dlg_EditColorSchema
        ' The reset button is offered only while custom colours are in use.
        If usingCustomColors Then
            mydlg.CMD_ResetColors.Visible = True
        Else
            mydlg.CMD_ResetColors.Visible = False
        End If

        mydlg.StartPosition = FormStartPosition.CenterParent
        mydlg.Text = "Farbschema bearbeiten"

        mydlg.ShowDialog()
        initColorMenu()
        colorList.selectColorSchema(schemaName)
        setColors(schemaName)
    End Sub

#End Region

    Private Sub TB_Dart1_PreviewKeyDown(ByVal sender As Object, ByVal e As PreviewKeyDownEventArgs) Handles TB_Dart1.PreviewKeyDown
        ' Tab books the first dart like Enter, so it must reach KeyPress instead of moving the focus.
        If e.KeyCode = Keys.Tab Then e.IsInputKey = True
    End Sub
    Private Sub TB_Dart1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TB_Dart1.GotFocus
        ' With single-dart entry the Punkte cell of the input row is used; at the start of a turn
        ' it is empty, so the suggestion shown by nextPlayer stays. With total entry the table
        ' value is used.
        If theGame.CaptureMode = Cl_Game.enuCaptureMode.PerSingleDartValue Then
            showfinish(False)

        Else
            showfinish(True)
        End If
    End Sub
    Private Sub TB_Dart2_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TB_Dart2.GotFocus
        showfinish(False)
    End Sub
    Private Sub TB_Dart3_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TB_Dart3.GotFocus
        showfinish(False)
    End Sub
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Beep()
        ' Only a normal close asks for confirmation; choosing new players sets another close
        ' reason first, so the form closes without asking.
        If closeReason = EnuCloseReason.Normal Then
            If MessageBox.Show("Echt jetzt?", "Feierabend machen", MessageBoxButtons.OKCancel) = DialogResult.Cancel Then e.Cancel = True
        End If

    End Sub


#Region "menustripclicks"
    Private Sub ToolStripMenuItemEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemEnd.Click
        Me.Close()
    End Sub

    Private Sub ToolStripMenuItemNewPlayers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemNewPlayers.Click
        ' Set before Close so the Closing handler skips the confirmation.
        closeReason = EnuCloseReason.NewPlayers
        'suche nach neuen Spielern
        Me.Close()
    End Sub

    'neues spiel in Menuestrip
    Private Sub ToolStripMenuItemNewGame_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemNewGame.Click
        ' Same order as at load, so the average textboxes exist before resetAverage looks them up.
        initApp()
        setInitValues()
        layoutControls()

        resetAverage()
        For Each var As Cl_Player In theGame
            displayAverage(var)
        Next
    End Sub

    'recomputes the points column of a player from its throws
    Private Sub recomputeColumn(ByVal wurfColumnIndex As Integer, ByVal punkteColumnIndex As Integer)

        ' Each row's Punkte is the previous row's Punkte minus the previous row's Wurf, so row 0
        ' is the seed and is left as it is. Example: 501 and 60 in row 0 give 441 in row 1.
        For i As Integer = 0 To DGV1.RowCount - 1
            ' The last row has no successor to write into.
            If DGV1.Rows.Count > i + 1 Then
                DGV1.Rows(i + 1).Cells(punkteColumnIndex).Value = CInt(DGV1.Rows(i).Cells(punkteColumnIndex).Value) - CInt(DGV1.Rows(i).Cells(wurfColumnIndex).Value)
            End If
        Next
    End Sub

    Private Sub Form1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

    End Sub

    'gets called when an applause should be played in the reason that reason is bust, finished or other
    Private Sub doApplause(reason As SoundReason)
        ' Sound files are looked up next to the executable; a missing file means no sound and no
        ' error. Playback runs in the background so input is not blocked.
        Select Case reason

            Case SoundReason.busted
                If System.IO.File.Exists(System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) + "\ziegenherde.wav") Then
                    My.Computer.Audio.Play(System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) + "\ziegenherde.wav", AudioPlayMode.Background)
                End If

            Case SoundReason.finished
                If System.IO.File.Exists(System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) + "\applaus5S.wav") Then
                    My.Computer.Audio.Play(System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) + "\applaus5S.wav", AudioPlayMode.Background)
                End If
            Case SoundReason.other
                If System.IO.File.Exists(System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) + "\kurzapp5S.wav") Then
                    My.Computer.Audio.Play(System.IO.Path.GetDirectoryName(System.Windows.Forms.Application.ExecutablePath) + "\kurzapp5S.wav", AudioPlayMode.Background)
                End If
        End Select
    End Sub

    Private Sub ÜberDartcountToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ÜberDartcountToolStripMenuItem.Click
        Dim mydlg = New Form_AboutBox1

        mydlg.BackColor = colorList.getCurrentColorSchema.getControlColor
        mydlg.TextBoxDescription.BackColor = colorList.getCurrentColorSchema.getControlColor
        mydlg.ForeColor = colorList.getCurrentColorSchema.FontColor
        mydlg.TextBoxDescription.ForeColor = colorList.getCurrentColorSchema.FontColor

        mydlg.ShowDialog()

    End Sub

    Private Sub ToolStripMenuItemShowHelp_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItemShowHelp.Click
        showHelp()
    End Sub

#End Region
End Class
