' Declares LatLong, a FunctionDelegate subclass in the [Function] namespace. Its constructors pass
' a name, an optional description, a delegate and optional argument bounds straight to the base
' class. It also exposes three shared functions that take an Object array and return Object, and
' they can be called without creating an instance.
Namespace [Function]

    Public Class LatLong

        Inherits FunctionDelegate

#Region " Method Declaration "

        ''' <summary>
        ''' Sets nothing of its own; every default comes from FunctionDelegate's parameterless
        ''' constructor.
        ''' </summary>
        Sub New()
            MyBase.New()
        End Sub

        Sub New(ByVal Name As String)
            MyBase.New(Name)
        End Sub

        ''' <summary>
        ''' Nothing for an Integer is 0, so omitting minArgs or maxArgs passes 0 to the base, the
        ''' same as an explicit 0.
        ''' </summary>
        Sub New(ByVal Name As String, _
                ByVal [Function] As [Delegate], _
                Optional ByVal minArgs As Integer = Nothing, _
                Optional ByVal maxArgs As Integer = Nothing)
            MyBase.New(Name, [Function], minArgs, maxArgs)
        End Sub

        ''' <summary>
        ''' A call such as New("x", "d", f) binds only here, because the String "d" cannot convert
        ''' to [Delegate] for the three-parameter overload.
        ''' </summary>
        Sub New(ByVal Name As String, _
                ByVal Description As String, _
                ByVal [Function] As [Delegate], _
                Optional ByVal minArgs As Integer = Nothing, _
                Optional ByVal maxArgs As Integer = Nothing)
            MyBase.New(Name, Description, [Function], minArgs, maxArgs)
        End Sub

#End Region

        ''' <summary>
        ''' All three shared functions use the same Object-array-in, Object-out shape, so one
        ''' delegate type can describe any of them.
        ''' </summary>
        Public Shared Function LatFromDegrees(ByVal args() As Object) As Object
            Return Nothing
        End Function

        Public Shared Function LongFromDegrees(ByVal args() As Object) As Object
            Return Nothing
        End Function

        Public Shared Function LatLongFromDegrees(ByVal args() As Object) As Object
            Return Nothing
        End Function

    End Class

End Namespace
