''' <summary>
''' Marks a colour file whose header line is unusable; readColorList throws and catches it.
''' </summary>
Public Class MaleFormedColorInfoException
    Inherits Exception

    Public Sub New()
    End Sub
    Public Sub New(message As String)
        MyBase.New(message)
    End Sub
    Public Sub New(message As String, inner As Exception)
        MyBase.New(message, inner)
    End Sub
End Class
