''' <summary>
''' Holds one player's name, number, remaining points, score totals, colour and legs. The
''' constructor creates legs keyed 1 to the requested count and makes leg 1 the current leg.
''' Enumerating the player yields key and leg pairs.
''' </summary>
Public Class Cl_Player
    Implements System.Collections.IEnumerable
    Public Name As String
    Public PlayerNumber As Integer
    Private mOrdinal As Integer
    Public PointsAfterDarts As Integer
    Public NumOfScores As Integer
    Public SumOfScores As Integer
    Public BackColor As Color
    Private ListOfLeg As SortedList(Of Integer, Cl_Leg)
    Private currLeg As Cl_Leg
    Private NumOfLegs As Integer
    Private Average As Integer

    ''' <summary>
    ''' Divides SumOfScores by NumOfScores and rounds to one decimal, halves away from zero; for
    ''' example 245 / 3 = 81.67 gives 81.7. It returns 0 unless both values are positive.
    ''' </summary>
    Default ReadOnly Property GetAverage(ByVal AveragePerDart As Boolean) As Decimal
        Get
            If SumOfScores > 0 And NumOfScores > 0 Then
                If Not AveragePerDart Then
                    Return CDec(Math.Round(SumOfScores / NumOfScores, 1, MidpointRounding.AwayFromZero))
                Else
                    Return CDec(Math.Round(SumOfScores / NumOfScores, 1, MidpointRounding.AwayFromZero))
                End If
            Else
                Return 0
            End If
        End Get
    End Property

    ReadOnly Property Legs() As SortedList(Of Integer, Cl_Leg)
        Get
            Return ListOfLeg
        End Get
    End Property

    ReadOnly Property CurrentLeg() As Cl_Leg
        Get
            Return currLeg
        End Get
    End Property

    Public Sub New(ByVal Name As String, ByVal ordinal As Integer, _
                   ByVal nrLegs As Integer, ByVal backColor As System.Drawing.Color)
        Me.Name = Name
        Me.mOrdinal = ordinal
        Me.BackColor = backColor
        Me.NumOfLegs = nrLegs
        init_Leg()
    End Sub

    Private Sub init_Leg()
        ListOfLeg = New SortedList(Of Integer, Cl_Leg)
        For i = 1 To Me.NumOfLegs
            Dim NewLeg As New Cl_Leg
            ListOfLeg.Add(i, NewLeg)
        Next
        ' Requires nrLegs of at least 1; otherwise key 1 is absent and this lookup throws.
        currLeg = ListOfLeg(1)
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return ListOfLeg.GetEnumerator
    End Function

End Class
