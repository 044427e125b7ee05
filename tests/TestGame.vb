Imports System.Reflection

''' <summary>
''' Builds a game the way Sub Main does and types into Form1's dart boxes.
''' </summary>
Module TestGame

    Function Settings() As Global.DartCount.My.MySettings
        Return Global.DartCount.My.MySettings.Default
    End Function

    Function ProgramFile(ByVal name As String) As String
        Return IO.Path.Combine(Application.StartupPath, name)
    End Function

    Sub LoadColorsAndFinishes()
        colorList = New Cl_Colors
        colorList.readColorList(ProgramFile("DartColors.csv"))
        colorList.selectColorSchema("Klassisch")
        finishList = New Cl_FinishList
        finishList.readList(ProgramFile("DartFinish.csv"))
    End Sub

    Function StartGame(ByVal names As String(), ByVal marked As String,
                       Optional ByVal capture As Cl_Game.enuCaptureMode = Cl_Game.enuCaptureMode.PerSingleDartValue,
                       Optional ByVal average As Cl_Game.enuAverageMode = Cl_Game.enuAverageMode.AveragePerWurf,
                       Optional ByVal doubleOut As Boolean = False,
                       Optional ByVal startValue As Integer = 501) As Form1
        LoadColorsAndFinishes()
        closeReason = EnuCloseReason.Normal
        Dim box As New CheckedListBox
        For Each name As String In names
            box.Items.Add(name, name = marked)
        Next
        theGame = New Cl_Game(box, startValue, 3)
        theGame.CaptureMode = capture
        theGame.AverageMode = average
        theGame.DoubleOut = doubleOut
        initApp()
        Dim form As New Form1
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Types the text into the box and presses the key, through the box's own KeyPress event.
    ''' </summary>
    Function Press(ByVal box As TextBox, ByVal text As String, Optional ByVal key As Char = ChrW(Keys.Enter)) As Boolean
        box.Text = text
        If key = ControlChars.Tab Then
            ' Tab reaches KeyPress only as an input key; otherwise it just moves the focus.
            Dim preview As New PreviewKeyDownEventArgs(Keys.Tab)
            Raise(box, "OnPreviewKeyDown", preview)
            If Not preview.IsInputKey Then Return False
        End If
        Dim e As New KeyPressEventArgs(key)
        Raise(box, "OnKeyPress", e)
        Return e.Handled
    End Function

    ''' <summary>
    ''' Types a name into the setup dialog's combo box and presses Enter there.
    ''' </summary>
    Sub TypeName(ByVal setupDialog As DialogInitGame, ByVal name As String)
        setupDialog.ComboBoxPlayerNames.Focus()
        setupDialog.ComboBoxPlayerNames.Text = name
        Dim e As New KeyPressEventArgs(ControlChars.Cr)
        Raise(setupDialog, "OnKeyPress", e)
    End Sub

    ''' <summary>
    ''' Raises an event of the control through its own On... method, as a user's input does.
    ''' </summary>
    Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, New Object() {e})
    End Sub

    Sub Turn(ByVal form As Form1, ParamArray darts As Integer())
        Dim boxes As TextBox() = {form.TB_Dart1, form.TB_Dart2, form.TB_Dart3}
        For i As Integer = 0 To darts.Length - 1
            Press(boxes(i), darts(i).ToString)
        Next
    End Sub

    ''' <summary>
    ''' Closes the main window the way "Neue Spieler" does, so no question is asked.
    ''' </summary>
    Sub CloseForm(ByVal form As Form)
        closeReason = EnuCloseReason.NewPlayers
        form.Close()
        closeReason = EnuCloseReason.Normal
    End Sub

    ''' <summary>
    ''' Answers the windows that open next, in turn: each action gets one window and must
    ''' close it. Actions record what they see; asserts belong after the call that opened them.
    ''' </summary>
    Function Answer(ParamArray answers As Action(Of Form)()) As Timer
        Dim pending As New Queue(Of Action(Of Form))(answers)
        Dim answered As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each window As Form In Application.OpenForms
                    If window.Visible AndAlso Not answered.Contains(window) Then
                        answered.Add(window)
                        ' Run outside the tick, so that a window the action opens can be answered too.
                        Dim action As Action(Of Form) = pending.Dequeue()
                        window.BeginInvoke(New MethodInvoker(Sub() action(window)))
                        Exit For
                    End If
                Next
                If pending.Count = 0 Then timer.Stop()
            End Sub
        timer.Start()
        Return timer
    End Function

    Function Reply(ByVal result As DialogResult) As Action(Of Form)
        Return Sub(window) window.DialogResult = result
    End Function

    Function Cell(ByVal row As Integer, ByVal column As String) As Object
        Return GameData.Rows(row)(column)
    End Function

End Module
