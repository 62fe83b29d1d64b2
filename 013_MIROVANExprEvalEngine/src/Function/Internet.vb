' Declares a FunctionDelegate subclass of shared members plus an enumeration of transport security
' protocols. Most members come in pairs: one form takes the evaluator's Object argument array and
' the other a single String. SecurityProtocol and IsValidAuthority are the unpaired ones. The
' constructors hand their arguments unchanged to FunctionDelegate.
Namespace [Function]
Public Class Internet
    Inherits FunctionDelegate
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
    ''' <summary>
    ''' The values equal those of System.Net.SecurityProtocolType, so casting between the two keeps
    ''' the meaning. Each nonzero member occupies its own bits (48 is 16+32, 192 is 64+128, 768 and
    ''' 3072 likewise), so members combine with Or, for example Tls11 Or Tls12 = 3840, and can be
    ''' tested with And.
    ''' </summary>
    Public Enum SecurityProtocols
        SystemDefault = 0
        Ssl3 = 48
        Tls = 192
        Tls11 = 768
        Tls12 = 3072
    End Enum
    Public Shared Function SecurityProtocol(ByVal e As Object()) As Object
        Return Nothing
    End Function
    Public Shared Function IsValidWebProtocol(ByVal e As Object()) As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Overloads are picked at compile time by argument type: a String binds to this form, and an
    ''' Object array binds to the form above.
    ''' </summary>
    Public Shared Function IsValidWebProtocol(ByVal e As String) As Boolean
        Return Nothing
    End Function
    Public Shared Function IsValidAuthority(ByVal e As String) As Boolean
        Return Nothing
    End Function
    Public Shared Function TrimURL(ByVal e As Object()) As String
        Return Nothing
    End Function
    Public Shared Function TrimURL(ByVal e As String) As String
        Return Nothing
    End Function
    Public Shared Function StripHTTP(ByVal e As Object()) As String
        Return Nothing
    End Function
    Public Shared Function StripHTTP(ByVal e As String) As String
        Return Nothing
    End Function
    Public Shared Function StripHTTPWWW(ByVal e As Object()) As String
        Return Nothing
    End Function
    Public Shared Function StripHTTPWWW(ByVal e As String) As String
        Return Nothing
    End Function
    Public Shared Function StripWWW(ByVal e As Object()) As String
        Return Nothing
    End Function
    Public Shared Function StripWWW(ByVal e As String) As String
        Return Nothing
    End Function
    Public Shared Function GetBaseURL(ByVal e As Object()) As String
        Return Nothing
    End Function
    Public Shared Function GetBaseURL(ByVal e As String) As String
        Return Nothing
    End Function
    Public Shared Function GetHostFromURL(ByVal e As Object()) As String
        Return Nothing
    End Function
    Public Shared Function GetHostFromURL(ByVal e As String) As String
        Return Nothing
    End Function
    Public Shared Function GetPathFromURL(ByVal e As Object()) As String
        Return Nothing
    End Function
    Public Shared Function GetPathFromURL(ByVal e As String) As String
        Return Nothing
    End Function
    Public Shared Function IsValidEmailFormat(ByVal e As Object()) As Boolean
        Return False
    End Function
    Public Shared Function IsValidEmailFormat(ByVal e As String) As Boolean
        Return False
    End Function
End Class
    End Namespace
