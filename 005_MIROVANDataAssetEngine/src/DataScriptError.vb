''' <summary>
''' The error a data script raises when it fails to run (PythonScriptHost.Execute).
''' </summary>
<Serializable()>
Public Class DataScriptError
    Inherits Exception

    Private ReadOnly _Code As Integer

    Public Sub New(ByVal Code As Integer, ByVal Message As String)
        MyBase.New(Message)
        _Code = Code
    End Sub

    ''' <summary>
    ''' The error code the script host gave.
    ''' </summary>
    Public ReadOnly Property Code As Integer
        Get
            Return _Code
        End Get
    End Property

End Class
