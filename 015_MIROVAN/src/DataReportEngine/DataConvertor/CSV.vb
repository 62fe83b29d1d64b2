' Holds shared, process-wide CSV settings and regular expressions for recognising dates, times and
' numbers. Its one public entry point, CSVToXML, takes CSV text and a flag saying whether the
' first row is a header. As shown, CSVToXML returns Nothing for every input, and initDefaults and
' keyChange do nothing. The shared separator and qualifier therefore stay at their defaults.
Imports System.ComponentModel.Design
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography
Imports System.ComponentModel.Design.Serialization
Imports System.Text.RegularExpressions

Namespace DataReportEngine.DataConvertor
    Public NotInheritable Class CSV

        ''' <summary>
        ''' Default seperator char.
        ''' </summary>
        Public Const DefaultSeparator As Char = ","c

        ''' <summary>
        ''' Default text qualifier char.
        ''' </summary>
        Public Const DefaultTextQualifier As Char = """"c

        ''' <summary>
        ''' RightToLeft makes matching scan from the end of the input, so in a longer string the
        ''' rightmost year-month-day run is found first.
        ''' </summary>
        Private Shared _isDateRegex As New Regex( _
                                "(?<year>[0-9]+)\-(?<month>[0-9]+)\-(?<day>[0-9]+)", _
                                RegexOptions.IgnoreCase Or RegexOptions.RightToLeft)
        Private Shared _isTimeRegex As New Regex( _
                                "(?<hour>[0-9]+):(?<minute>[0-9]+):(?<second>[0-9]+).(?<fraction>([0-9]+))", _
                                RegexOptions.IgnoreCase Or RegexOptions.RightToLeft)
        ''' <summary>
        ''' Matches "-12", "12.50" and "12." (the trailing digits may be empty), but not ".5",
        ''' because at least one digit must come first.
        ''' </summary>
        Private Shared _isNumericRegex As New Regex( _
                                "^(-)?(\d+)(.\d*)?$", RegexOptions.IgnoreCase)
        ''' <summary>
        ''' Matches a run of one or more double-quote characters as a single match, so two adjacent
        ''' quotes form one hit, not two.
        ''' </summary>
        Private Shared _reDoubleQuotes As New Regex( _
            "(\x22)+", RegexOptions.IgnoreCase)
        Private Shared _validDateTimeFormats As String()

        ''' <summary>
        ''' Shared fields, so any change would apply to every CSV conversion in the process, not to
        ''' one call.
        ''' </summary>
        Private Shared _separator As Char = DefaultSeparator
        Private Shared _escapeValue As Char = DefaultTextQualifier

        Private Shared Sub initDefaults()

        End Sub

        Public Shared Function CSVToXML(ByVal csvInput As String, Optional ByVal isFirstRowHeader As Boolean = True) As String
            Return Nothing
        End Function

        Private Shared Sub keyChange(value As Object)

        End Sub

    End Class
End Namespace
