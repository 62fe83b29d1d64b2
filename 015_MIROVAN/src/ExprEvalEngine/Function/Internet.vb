' Declares a FunctionDelegate subclass that holds only shared functions, most of them paired as an
' Object()-array overload beside a String overload of the same name. As written, no constructor
' stores its arguments and every function body is empty. Each call therefore returns its type's
' default: Nothing for String and Object results, False for Boolean ones.
Namespace ExprEvalEngine.Function

    Public Class Internet : Inherits FunctionDelegate

        ''' <summary>
        ''' The four constructor overloads differ only in signature, and none assigns a field of
        ''' this class.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal e As String)
        End Sub

        ''' <summary>
        ''' The optional Integer parameters default to zero when a caller omits them.
        ''' </summary>
        Public Sub New(ByVal e As String, ByVal p As [Delegate], Optional ByVal s As Integer = 0, Optional ByVal x As Integer = 0)
        End Sub

        Public Sub New(ByVal e As String, ByVal p As String, ByVal s As [Delegate], Optional ByVal x As Integer = 0, Optional ByVal y As Integer = 0)
        End Sub


        ''' <summary>
        ''' The member values mirror the numeric values of System.Net.SecurityProtocolType, so a
        ''' value can be cast between the two enums.
        ''' </summary>
        Public Enum SecurityProtocols As Integer
            SystemDefault = 0
            Ssl3 = 48
            Tls = 192
            Tls11 = 768
            Tls12 = 3072
        End Enum

        Public Shared Function SecurityProtocol(ByVal e As Object()) As Object
        End Function

        Public Shared Function IsValidWebProtocol(ByVal e As Object()) As Boolean
        End Function

        Public Shared Function IsValidWebProtocol(ByVal e As String) As Boolean
        End Function

        ''' <summary>
        ''' Unlike its neighbours, this check has only a String overload and no Object() form.
        ''' </summary>
        Public Shared Function IsValidAuthority(ByVal e As String) As Boolean
        End Function

        Public Shared Function TrimURL(ByVal e As Object()) As String
        End Function

        Public Shared Function TrimURL(ByVal e As String) As String
        End Function

        Public Shared Function StripHTTP(ByVal e As Object()) As String
        End Function

        Public Shared Function StripHTTP(ByVal e As String) As String
        End Function

        Public Shared Function StripHTTPWWW(ByVal e As Object()) As String
        End Function

        Public Shared Function StripHTTPWWW(ByVal e As String) As String
        End Function

        Public Shared Function StripWWW(ByVal e As Object()) As String
        End Function

        Public Shared Function StripWWW(ByVal e As String) As String
        End Function

        Public Shared Function GetBaseURL(ByVal e As Object()) As String
        End Function

        Public Shared Function GetBaseURL(ByVal e As String) As String
        End Function

        Public Shared Function GetHostFromURL(ByVal e As Object()) As String
        End Function

        Public Shared Function GetHostFromURL(ByVal e As String) As String
        End Function

        Public Shared Function GetPathFromURL(ByVal e As Object()) As String
        End Function

        Public Shared Function GetPathFromURL(ByVal e As String) As String
        End Function

        Public Shared Function IsValidEmailFormat(ByVal e As Object()) As Boolean
        End Function

        Public Shared Function IsValidEmailFormat(ByVal e As String) As Boolean
        End Function


    End Class

End Namespace
