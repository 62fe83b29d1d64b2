' Holds a shared blank-page URL constant; string comparisons here ignore case.
Option Compare Text
Option Strict On
Option Explicit On

Imports System

Namespace MIROVAN.UtilityLibrary

    Public Class INetString

        Public Const ABOUT_BLANK_URL As String = "about:blank"

    End Class

End Namespace
