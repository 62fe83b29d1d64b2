' Declares a FunctionDelegate subclass whose constructors pass their arguments unchanged to the
' matching base constructors. It adds no functions, fields or code of its own.
Namespace [Function]

    Public Class Measurement
        Inherits FunctionDelegate

        Public Sub New()
            ' Constructor
            MyBase.new()

        End Sub

        Public Sub New(ByVal e As String)
            ' Constructor
            MyBase.new(e)

        End Sub

        ''' <summary>
        ''' Omitted optional Integers arrive at the base constructor as 0.
        ''' </summary>
        Public Sub New(ByVal e As String, ByVal x As System.Delegate, Optional ByVal y As Integer = 0, Optional ByVal [as] As Integer = 0)
            ' Constructor
            MyBase.new(e, x, y, [as])

        End Sub

        Public Sub New(ByVal e As String, ByVal x As String, ByVal y As System.Delegate, Optional ByVal [as] As Integer = 0, Optional ByVal [by] As Integer = 0)
            ' Constructor
            MyBase.new(e, x, y, [as], [by])

        End Sub

    End Class

End Namespace
