Imports System
Imports System.ComponentModel

<TypeConverterAttribute(GetType(ViewPasswordWritePropertiesConverter))> _
Public Class ViewPasswordWrite
    Inherits ViewPassword
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(Password As String)
        MyBase.New(Password)
    End Sub
    ''' <summary>
    ''' Returns the plain text instead of the inherited length summary, so its converter shows and
    ''' re-parses the actual password.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Password
    End Function

End Class
