' Keeps assembly-wide error defaults: two fixed constants and three shared fields that any code in
' this assembly may read or overwrite.
Imports System.Drawing.Imaging
Imports System.Security.Permissions
Imports System.Security.Cryptography

Namespace ErrorHandling

    Friend Module ErrorDialogDefaults

        Public Const EnableTracing As Boolean = False
        Public Const ErrorLabel As String = "Error"

        Public LastErrorNumber As Integer
        Public CachedState As Object
        Public CachedResult As Object

    End Module

End Namespace
