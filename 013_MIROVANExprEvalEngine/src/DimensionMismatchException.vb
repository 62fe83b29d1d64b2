''' <summary>
''' Thrown where the dimensions of a matrix or vector do not fit the operation.
''' </summary>
<Serializable()>
Public Class DimensionMismatchException
    Inherits ArgumentException

    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    Public Sub New(ByVal paramName As String, ByVal message As String)
        MyBase.New(message, paramName)
    End Sub
End Class
