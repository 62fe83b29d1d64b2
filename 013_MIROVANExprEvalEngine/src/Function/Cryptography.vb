' Provides MD5 hashing to expressions. The args-array overloads pull strings out of the
' evaluator's argument array and call the string overloads, which do the work. GetMd5Hash encodes
' the text as UTF-8, hashes it and returns lowercase hex, and VerifyMd5Hash recomputes that hash
' and compares it with the given one.
Imports System.IO
Imports System.Security.Cryptography
Namespace [Function]
Public Class Cryptography
    Inherits FunctionDelegate
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal name As String)
        MyBase.New(name)
    End Sub
    Public Sub New(ByVal name As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New(name, delegate_, min_args, max_args)
    End Sub
    Public Sub New(ByVal name As String, ByVal description As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New(name, description, delegate_, min_args, max_args)
    End Sub

    Public Shared Function GetMd5Hash(ByVal args() As Object) As String
        Return GetMd5Hash(CStr(args(0)))
    End Function

    Public Shared Function GetMd5Hash(ByVal s As String) As String
        ' A null input gives Nothing instead of a hash.
        If s Is Nothing Then Return Nothing
        Using hasher As MD5 = MD5.Create()
            ' The UTF-8 bytes are hashed, so equal text always gives the same hash; MD5 yields 16
            ' bytes.
            Dim data As Byte() = hasher.ComputeHash(System.Text.Encoding.UTF8.GetBytes(s))
            Dim sb As New System.Text.StringBuilder()
            For Each b As Byte In data
                ' Each byte becomes two lowercase hex digits (10 gives 0a), so the result is 32
                ' characters.
                sb.Append(b.ToString("x2"))
            Next
            Return sb.ToString()
        End Using
    End Function

    Public Shared Function VerifyMd5Hash(ByVal args() As Object) As Boolean
        Return VerifyMd5Hash(CStr(args(0)), CStr(args(1)))
    End Function

    Public Shared Function VerifyMd5Hash(ByVal s As String, ByVal hash As String) As Boolean
        ' The comparison ignores case, so an uppercase hex hash also matches. A null s gives
        ' Nothing, which matches only a null hash.
        Return StringComparer.OrdinalIgnoreCase.Compare(GetMd5Hash(s), hash) = 0
    End Function

    ' new functions
    Public Shared Function EncryptString(ByVal args() As Object) As String
        Return 0
    End Function

    Public Shared Function DecryptString(ByVal args() As Object) As String
        Return 0
    End Function

End Class
End Namespace
