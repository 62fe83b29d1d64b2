' Fixes the comma as separator and the double quote as text qualifier, then builds regular
' expressions from those characters. The expressions decide when a value needs qualifying, find
' doubled qualifiers and find commas outside quoted text. They are built once and shared by every
' caller, as are the current separator and qualifier.
Imports System.Text.RegularExpressions

Namespace DataConvertor

    Public NotInheritable Class CSV

#Region "Fields"

        ''' <summary>The comma separating values (default)</summary>
        Public Const DefaultSeparator As Char = ","c

        ''' <summary>The double quote (" mark) is used as a text qualifier (default)</summary>
        Public Const DefaultTextQualifier As Char = """"c

#End Region

#Region "Constants and Member variables"

        ''' <summary>
        ''' Matches any CR, LF, separator or qualifier character; RightToLeft starts the scan at the
        ''' end of the string, and IgnoreCase changes nothing for these characters.
        ''' </summary>
        Private Shared qualifierNeededRegex As Regex = New Regex("[" & vbCr _
            & vbLf _
            & CSV.DefaultSeparator _
            & CSV.DefaultTextQualifier & "]", RegexOptions.IgnoreCase Or _
            RegexOptions.RightToLeft)
        ''' <summary>
        ''' Matches two qualifiers in a row, the escaped form of one quote inside qualified text.
        ''' </summary>
        Private Shared doubleQualifierRegex As Regex = New Regex(CSV.DefaultTextQualifier & "{2}", RegexOptions.IgnoreCase Or _
            RegexOptions.RightToLeft)
        ''' <summary>
        ''' Matches a comma only when an even number of quotes follows it, which puts it outside
        ''' quoted text: in a,"b,c",d the first comma is followed by two quotes and matches, the
        ''' inner comma by one quote and does not.
        ''' </summary>
        Private Shared unescapedSeparatorRegex As Regex = New Regex(",(?=(?:[^" & CSV.DefaultTextQualifier & "]*" & CSV.DefaultTextQualifier & "[^" & CSV.DefaultTextQualifier & "]*" & CSV.DefaultTextQualifier & ")*(?![^" & CSV.DefaultTextQualifier & "]*" & CSV.DefaultTextQualifier & "))", RegexOptions.IgnoreCase)
        ''' <summary>
        ''' Matches the empty string or any apostrophe, carriage return, whitespace, separator or
        ''' qualifier.
        ''' </summary>
        Private Shared valueNeedsQualifierRegex As Regex = New Regex("^$|['\r\s" & CSV.DefaultSeparator & CSV.DefaultTextQualifier & "]", RegexOptions.IgnoreCase)
        Private Shared separatorSubstitutes As String()

        ''' <summary>
        ''' Shared by all callers and starting from the defaults above.
        ''' </summary>
        Private Shared currentSeparator As Char = CSV.DefaultSeparator
        Private Shared currentTextQualifier As Char = CSV.DefaultTextQualifier

#End Region


        Private Shared Sub Initialize()
        End Sub

        Public Shared Function CSVToXML(ByVal csvText As String, Optional ByVal hasHeader As Boolean = True) As String
            Return Nothing
        End Function

        Private Shared Sub ProcessRows(ByVal rows As Object)
        End Sub

    End Class
End Namespace
