' Declares the casing styles text can be put into, plus three shared Format overloads. Each
' overload takes the text and a style, given as an Object, as the Case enum, or together with a
' Regex, a replacement string and RegexOptions.
Imports System.Text.RegularExpressions

Namespace DataReportEngine
    Public Class StringCase

#Region " Support Functions "

        Public Shared Function Format(ByVal sText As String, ByVal oCase As Object) As String

        End Function

#End Region

#Region " Enums "

        Public Enum [Case] As Integer
            Lower
            Upper
            Title
            Word
            Camel_Lower
            Camel_Upper
            Mixed_TitleLower
            Mixed_TitleUpper
            Mixed_Word_Lower
            Mixed_Word_Upper
            Toggle
            Inverted

        End Enum

#End Region

#Region " Methods "


        Public Shared Function Format(ByVal sText As String, ByVal nCase As [Case]) As String

        End Function

        Public Shared Function Format(ByVal sText As String, ByVal nCase As [Case], ByVal oRegex As Regex, ByVal sReplace As String, ByVal nOptions As RegexOptions) As String

        End Function

#End Region

#Region " Variables "

        ''' <summary>
        ''' Because it is Shared, this one buffer is common to every call of the class, and it
        ''' starts as an empty string.
        ''' </summary>
        Private Shared sBuffer As String = String.Empty

#End Region

    End Class
End Namespace
