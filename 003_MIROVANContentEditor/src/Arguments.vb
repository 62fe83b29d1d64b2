''' <summary>
''' Checks of the arguments that the content editor's converters are given.
''' </summary>
Public NotInheritable Class Arguments

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Throws ArgumentNullException when value is Nothing and ArgumentException when it is empty.
    ''' </summary>
    Public Shared Sub ValidateNotNullAndEmpty(ByVal value As String, ByVal name As String)
        If value Is Nothing Then
            Throw New ArgumentNullException(name)
        End If
        If value.Length = 0 Then
            Throw New ArgumentException("The value must not be empty.", name)
        End If
    End Sub

End Class
