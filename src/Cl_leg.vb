''' <summary>
''' Holds the throws of one leg in a sorted list keyed 0, 1, 2 in the order they were added, and
''' allows at most three throws. Enumerating the leg yields key and throw pairs.
''' </summary>
Public Class Cl_Leg
    Implements System.Collections.IEnumerable
    Private ListOfWurf As SortedList(Of Integer, Cl_Wurf)

    ReadOnly Property WurfListe() As SortedList(Of Integer, Cl_Wurf)
        Get
            Return ListOfWurf
        End Get
    End Property

    Function newWurf() As Cl_Wurf
        'added 10.10.2012
        'Begrenung Auf drei Würfe.
        If ListOfWurf.Count <= 2 Then
            Dim wurf As New Cl_Wurf
            ' Using Count as the key keeps the keys contiguous from 0 and in insertion order.
            ListOfWurf.Add(ListOfWurf.Count, wurf)
            Return wurf
        End If
        Return Nothing

    End Function
    Public Function report() As String
        Dim sb As New Text.StringBuilder
        sb.AppendLine("Anzahl Wurf: " & ListOfWurf.Count.ToString)
        sb.AppendLine("Kapazität: " & ListOfWurf.Capacity.ToString)
        For Each wurf As KeyValuePair(Of Integer, Cl_Wurf) In ListOfWurf
            sb.AppendLine("Wurf " & wurf.Key.ToString & ":")
            sb.Append(wurf.Value.report)
        Next
        Return sb.ToString
    End Function

    Public Sub New()
        ListOfWurf = New SortedList(Of Integer, Cl_Wurf)
    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return ListOfWurf.GetEnumerator
    End Function
End Class
