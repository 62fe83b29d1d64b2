' Declares a FunctionDelegate subclass whose shared members each take the call's arguments as one
' Object array and return a single value, with FilterIf returning a String and the rest an Object.
' It also declares an enumeration of comparison kinds. The four constructors pass their arguments
' unchanged to the FunctionDelegate constructor with the same parameters, so how the name,
' delegate and integer settings are kept is decided there.
Namespace [Function]
Public Class Filter
    Inherits FunctionDelegate
    ''' <summary>
    ''' The values run 1 to 6 in sequence rather than as bit flags, so they cannot be combined:
    ''' Equal Or NotEqual gives 3, which reads back as Greater. None is 0, the value an unset field
    ''' of this type holds.
    ''' </summary>
    Public Enum FilterOptions
        None = 0
        Equal = 1
        NotEqual = 2
        Greater = 3
        GreaterEqual = 4
        Less = 5
        LessEqual = 6
    End Enum
    Public Sub New()
        'Blank
    End Sub
    Public Sub New(ByVal e As String)
        MyBase.New(e)
    End Sub
    Public Sub New(ByVal e As String, ByVal x As [Delegate], Optional ByVal y As Integer = 0, Optional ByVal [as] As Integer = 0)
        MyBase.New(e, x, y, [as])
    End Sub
    Public Sub New(ByVal e As String, ByVal x As String, ByVal y As [Delegate], Optional ByVal [as] As Integer = 0, Optional ByVal [by] As Integer = 0)
        MyBase.New(e, x, y, [as], [by])
    End Sub
    Public Shared Function FilterPrimes(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function FilterNonPrimes(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function FilterOdd(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function FilterEven(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function FilterPositive(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function FilterNegative(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function FilterNonZero(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function FilterCSV(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function FilterValues(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function FilterIf(ByVal e As Object()) As String
        Return Nothing
    End Function

End Class
    End Namespace
