Public Class Cl_Wurf
    Implements System.Collections.IEnumerable
    ''' <summary>
    ''' There are four slots, 0 to 3. Darts use 1 to 3 and slot 0 is never written, yet the
    ''' enumerator yields it first, always as 0.
    ''' </summary>
    Dim Dart(3) As Integer
    Dim sum As Integer
    Dim OrdinalZahl, PlayerNum As Integer
    ''' <summary>
    ''' Starts at 1 to match the 1-based slots. Only addDart advances it.
    ''' </summary>
    Dim nextDartIdx As Integer = 1
    Private position As Integer = -1
    'get a current element of the list
    'and go to next one (Enumerator)
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return Me.Dart.GetEnumerator
    End Function

    'constructor without playernumber
    Public Sub New(ByVal ordinal As Integer)
        MyBase.New()
        OrdinalZahl = ordinal
    End Sub
    'constructor without playernumber
    Public Sub New()
        MyBase.New()
    End Sub

    'constructor with playernumber
    Public Sub New(ByVal ordinal As Integer, ByVal playerNumber As Integer)
        MyBase.New()
        OrdinalZahl = ordinal
        PlayerNum = playerNumber

    End Sub

    ReadOnly Property Summe() As Integer
        Get
            Return sum
        End Get
    End Property

    ReadOnly Property Ordinal() As Integer
        Get
            Return OrdinalZahl
        End Get
    End Property

    Public Function report() As String
        Return "Spieler " & PlayerNum.ToString & ": Dart 1: " _
                          & Dart(1).ToString & " Dart 2: " & Dart(2).ToString & " Dart 3: " _
                          & Dart(3).ToString & "Summe: " & sum.ToString & vbCrLf
    End Function

    ''' <summary>
    ''' Wurf eintragen (der Reihe nach, zuerst DartPos 1, dann 2,...)
    ''' </summary>
    ''' <returns>False, wenn Array schon voll</returns>
    ''' <remarks>Beim Aufruf sollte getestet werden, ob bereits die gültigen Einträge (1-3)
    ''' belegt sind, sonst wird der Pfeilwurf nicht aufgenommen.
    ''' </remarks>
    Public Function addDart(ByVal value As Integer) As Boolean

        ' Takes at most three darts. A fourth call returns False and changes nothing. Unfilled
        ' slots count as 0, so after 20 and 18 the sum is 38.
        If Me.nextDartIdx <= 3 Then
            Me.Dart(nextDartIdx) = value
            nextDartIdx += 1
            sum = Me.Dart(1) + Me.Dart(2) + Me.Dart(3)
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Setzt den Wert an der Indexposition auf den angegebenen DartWert
    ''' </summary>
    ''' <remarks>
    ''' ReadOnly Properties are:
    ''' Summe
    ''' </remarks>
    Public Property item(ByVal index As Integer) As Integer
        Get
            Try
                ' Indexes outside 1 to 3 return -1 instead of throwing.
                If index >= 1 And index <= 3 Then
                    Return Dart(index)
                Else
                    Return -1
                End If
            Catch ex As Exception
                MessageBox.Show("Fehler: in CL-Wurf bei get-Property." & vbCrLf & ex.Message)
                Return -1
            End Try

        End Get
        Set(ByVal value As Integer)
            Try
                ' Writing a slot does not move nextDartIdx. On a new throw, item(1) = 20 followed
                ' by addDart(5) overwrites slot 1, and the sum becomes 5.
                If index >= 1 And index <= 3 Then
                    Dart(index) = value
                    sum = Dart(1) + Dart(2) + Dart(3)
                Else
                    ' An invalid index only shows a message. Darts and sum keep their values.
                    MessageBox.Show("Ungültiger Index " & index.ToString & "in Cl_Wurf bei set-Property")
                End If
            Catch ex As Exception
                MessageBox.Show("Fehler: in CL-Wurf bei set-Property." & vbCrLf & ex.Message)
            End Try
        End Set
    End Property

End Class
