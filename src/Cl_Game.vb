' Keeps the players of one game, their shared start value and whose turn it is, plus the capture,
' average and double-out options. Players are held in a list whose order is the turn order, and
' the current-player index moves through it by wrapping round. Each constructor builds every
' player with the same leg count and sets each player's remaining points to the start value. The
' options can be written to and read from My.Settings. Enumerating the game yields the players in
' list order.
Imports System.Collections.ObjectModel

<Serializable()> _
Public Class Cl_Game
    Implements System.Collections.IEnumerable
    ''' <summary>
    ''' Turn order is list order; currPlayer indexes into this list.
    ''' </summary>
    Private ArrPlayer As Collection(Of Cl_Player)
    Private mStartValue As Integer
    ''' <summary>
    ''' Stays within 0 to Count-1 because setNextPLayer wraps it back to 0.
    ''' </summary>
    Private currPlayer As Integer
    Public DoubleOut As Boolean
    'Enthält die Art, wie die vom User in Form eingegeben Daten in die LIste
    'aufgenommen werden. Es sind alternative Wege vorhanden:
    'Bsp: User gibt 20/18/5 ein.
    '1) Der Wert wird pro Pfeil entgegengenommen. D.h: ein Pfeilwurf mit 20 Punkten,
    '   einer mit 18 Punkten, einer mit 5 Punkten.
    '2) Die einzelnen Pfeilwürfe werden als nur eine Position in der Wurfliste 
    '   aufgenommen. D.h.: 20 Punkte Werden in einem Wurf aufgenommen.
    Public CaptureMode As enuCaptureMode = enuCaptureMode.PerSingleDartValue

    Enum enuCaptureMode
        PerSingleDartValue = 1
        PerAllDartValue = 2
    End Enum
    Public AverageMode As enuAverageMode = enuAverageMode.AveragePerWurf
    Enum enuAverageMode
        AveragePerDart = 1
        AveragePerWurf = 2
    End Enum

    ''' <summary>
    ''' Expects at least two players, because the first two are indexed directly. Then it writes
    ''' every player's legs with their key and each leg's own report.
    ''' </summary>
    Public Function report() As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine("Spieler 1: " & ArrPlayer(0).Name)
        sb.AppendLine("Spieler 2: " & ArrPlayer(1).Name)
        sb.AppendLine("Startwert: " & mStartValue.ToString)
        sb.AppendLine("Current Legs Capacity: " & Me.getCurrentPLayer.Legs.Capacity.ToString)
        sb.AppendLine()
        For Each item As Cl_Player In ArrPlayer
            sb.AppendLine(item.Name & ":")
            For Each itemleg As KeyValuePair(Of Integer, Cl_Leg) In item.Legs
                sb.AppendLine("leg " & itemleg.Key.ToString & ":")
                sb.Append(itemleg.Value.report())
                sb.AppendLine()
            Next
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' Round robin over the list; for example, with three players the index goes 0, 1, 2, 0.
    ''' </summary>
    Public Sub setNextPLayer()
        currPlayer += 1
        If currPlayer >= ArrPlayer.Count Then
            currPlayer = 0
        End If
    End Sub

    ReadOnly Property startWert() As Integer
        Get
            Return mStartValue
        End Get
    End Property

    ReadOnly Property currentPLayerNumber() As Integer
        Get
            Return currPlayer
        End Get
    End Property

    ReadOnly Property getCurrentPLayer() As Cl_Player
        Get
            Return ArrPlayer(currPlayer)
        End Get
    End Property

    ''' <summary>
    ''' Selects a player by name. The loop does not stop at a match, so with duplicate names the
    ''' last match wins. An unknown name leaves the current player unchanged.
    ''' </summary>
    WriteOnly Property setCurrentplayer() As String
        Set(ByVal value As String)
            For i = 0 To ArrPlayer.Count - 1
                If ArrPlayer(i).Name = value Then
                    currPlayer = i
                End If
            Next
        End Set
    End Property

    ReadOnly Property PlayerCount() As Integer
        Get
            Return ArrPlayer.Count
        End Get
    End Property

    ''' <summary>
    ''' Takes a zero-based position in the list; an index outside 0 to Count-1 makes the collection
    ''' throw.
    ''' </summary>
    Default ReadOnly Property Player(ByVal playerNumber As Integer) As Cl_Player
        Get
            Return ArrPlayer(playerNumber)
        End Get
    End Property
    ''' <summary>
    ''' Returns the first player whose name matches exactly.
    ''' </summary>
    Default ReadOnly Property Player(ByVal PlayerName As String) As Cl_Player
        Get
            For Each item As Cl_Player In ArrPlayer
                If item.Name = PlayerName Then
                    Return item
                End If
            Next
            'Player is not in list
            Return Nothing
        End Get
    End Property

    Public Function playerExists(ByVal PlayerName As String) As Boolean
        For Each item As Cl_Player In ArrPlayer
            If item.Name = PlayerName Then
                Return True
            End If
        Next
        Return False
    End Function


    ''' <summary>
    ''' Builds exactly two players in the given order; the first one starts.
    ''' </summary>
    Public Sub New(ByVal playerName1 As String, ByVal playerName2 As String, _
                         ByVal startvalue As Integer, ByVal legs As Integer)

        ArrPlayer = New Collection(Of Cl_Player)
        ArrPlayer.Add(New Cl_Player(playerName1, 0, legs, colorList.nextBackColor(Color.White)))
        ArrPlayer.Add(New Cl_Player(playerName2, 1, legs, colorList.nextBackColor(Color.White)))
        ' Cl_Player's constructor stores its ordinal only privately, so PlayerNumber has to be
        ' assigned here to read 0 and 1.
        ArrPlayer(0).PlayerNumber = 0
        ArrPlayer(1).PlayerNumber = 1
        mStartValue = startvalue
        currPlayer = 0
        For Each Player As Cl_Player In ArrPlayer
            If Not IsNothing(Player) Then
                Player.PointsAfterDarts = startvalue
            End If
        Next

    End Sub

    ''' <summary>
    ''' Checked names come first, in list order, all with PlayerNumber 0. Unchecked names follow,
    ''' numbered from 1, or from 0 when no name is checked. For example, A (checked), B,
    ''' C (checked), D gives the order A, C, B, D with numbers 0, 0, 1, 2. The player at index 0
    ''' begins.
    ''' </summary>
    Public Sub New(ByRef UserNames As CheckedListBox, _
                   ByVal startvalue As Integer, ByVal legs As Integer)
        ' This is 0 when nothing is checked and 1 otherwise, so unchecked players number on from
        ' the checked group.
        Dim ordinal As Integer = Math.Min(1, UserNames.CheckedItems.Count)
        ArrPlayer = New Collection(Of Cl_Player)
        For i = 0 To UserNames.Items.Count - 1
            If UserNames.GetItemChecked(i) Then
                Dim newPlayer As New Cl_Player(UserNames.Items(i), 0, legs, colorList.nextBackColor(Color.White))
                newPlayer.PointsAfterDarts = startvalue
                ArrPlayer.Add(newPlayer)
                newPlayer.PlayerNumber = 0
                currPlayer = 0
            End If
        Next

        For i = 0 To UserNames.Items.Count - 1
            If Not UserNames.GetItemChecked(i) Then
                Dim newPlayer As New Cl_Player(UserNames.Items(i), ordinal, legs, colorList.nextBackColor(Color.White))
                newPlayer.PointsAfterDarts = startvalue
                newPlayer.PlayerNumber = ordinal
                ArrPlayer.Add(newPlayer)
                ordinal += 1
            End If
        Next
        ' Every player got the start value as remaining points inside the loops; this keeps it for
        ' the game as well.
        mStartValue = startvalue
    End Sub

    ''' <summary>
    ''' Loads the three options from My.Settings; savemode writes the same three back, so the two
    ''' round-trip them.
    ''' </summary>
    Private Sub setMode()
        CaptureMode = My.Settings.CaptureMode
        AverageMode = My.Settings.AverageMode
        DoubleOut = My.Settings.DoubleOut
    End Sub

    Public Sub savemode()
        My.Settings.CaptureMode = CaptureMode
        My.Settings.AverageMode = AverageMode
        My.Settings.DoubleOut = DoubleOut
    End Sub

    ''' <summary>
    ''' For Each over a game yields the Cl_Player objects in turn order.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return ArrPlayer.GetEnumerator
    End Function

End Class
