' Supplies the property grid with a fixed drop-down of regular-expression choices and turns a
' chosen label into its pattern. The labels live in a shared array that LoadList fills the first
' time Values is read. GetPattern matches the exact label text, so labels and patterns must be
' kept in step.
Imports System.ComponentModel
Imports System.Collections.Generic
Imports System.Xml.Serialization


Namespace DataReportEngine
Public Class RegularExpressionsList
    Inherits StringConverter

    ''' <summary>
    ''' Shared by every converter instance; assigning Nothing to Values makes the next read reload
    ''' the built-in list.
    ''' </summary>
    Private Shared _values() As String

    <XmlIgnore()> _
    Public Shared Property Values() As String()

        Get

            If Not HasValues() Then
                LoadList()
            End If

            Return _values

        End Get

        Set(value As String())

            _values = value

        End Set

    End Property

    Public Overloads Overrides Function GetStandardValues( _
       ByVal context As ITypeDescriptorContext) As StandardValuesCollection

        'SET THE REGULAR EXPRESSIONS TO USE STRING ARRAY 
        'AS STANDARD VALUES FOR PROPERTY EDITOR
        Return _
           New StandardValuesCollection(RegularExpressionsList.Values)

    End Function

    Public Overloads Overrides Function GetStandardValuesSupported( _
    ByVal context As ITypeDescriptorContext) As Boolean

        'INDICATES STANDARD VALUES LIST IS SUPPORTED
        Return True

    End Function

    Public Overloads Overrides Function GetStandardValuesExclusive( _
        ByVal context As ITypeDescriptorContext) As Boolean

        'INDICATES STANDARD VALUES LIST IS AN EXCLUSVE LIST
        'AVOIDING HAVING TO VALIDATE INPUT
        Return True

    End Function

    Public Shared Function HasValues() As Boolean
        Return Not _values Is Nothing
    End Function

    Public Shared Sub LoadList()

        Dim CS As String() = {"Digits (return type $1)", _
                              "Emails (return type $2)", _
                              "URLs (return type $3)", _
                              "Phone Numbers (return type $4)", _
                              "IP Addresses (return type $5)", _
                              "Twitter Account (return type $6)", _
                              "Facebook Account (return type $7)", _
                              "Google+ Account (return type $8)", _
                              "LinkedIn Account (return type $9)", _
                              "YouTube Account (return type $10)", _
                              "HTML Tags (return type $11)", _
                              "Image Tags (return type $12)", _
                              "Script Revision Markers (return type $13)", _
                              "URI Definitions (return type $14)", _
                              "CSS Documentation (return type $15)"}

        _values = CS

    End Sub

    ''' <summary>
    ''' Compares the whole label text, so any label set through Values that is not one of these
    ''' fifteen returns an empty string.
    ''' </summary>
    Public Shared Function GetPattern(Item As String) As String

        If (Item = "Digits (return type $1)") Then

            ' Example: "ab123c45" yields two matches, with digit "123" and then "45".
            Return "(?<digit>[0-9]+)"

        ElseIf (Item = "Emails (return type $2)") Then

            ' The part before @ and the domain are both captured under the same group name, email.
            Return "\b(?<email>[A-Z0-9._%+-]+)@(?<email>[A-Z0-9.-]+\.[A-Z]{2,})\b"

        ElseIf (Item = "URLs (return type $3)") Then

            Return "(?<url>[A-Z0-9.-]+\.[A-Z]{2,})"

        ElseIf (Item = "Phone Numbers (return type $4)") Then

            ' Example: "(555) 123-4567" matches the first alternative, with optional parentheses
            ' and optional dash or space separators.
            Return "(?<phone>([(]?\d{3}[)]?[- ]?\d{3}[- ]?\d{4})|(\d{3}[-\.]\d{3}\.\d{4}))"

        ElseIf (Item = "IP Addresses (return type $5)") Then

            ' Each of the four dotted numbers is captured in group d, so a match leaves four d
            ' captures while ip holds the whole text.
            Return "(?<ip>(?<d>[0-9]{1,3})[.]{1}(?<d>[0-9]{1,3})[.]{1}(?<d>[0-9]{1,3})[.]{1}(?<d>[0-9]{1,3}))"

        ElseIf (Item = "Twitter Account (return type $6)") Then

            Return "@(?<twitter>\w+)"

        ElseIf (Item = "Facebook Account (return type $7)") Then

            Return "facebook.com/(?<facebook>\w+)"

        ElseIf (Item = "Google+ Account (return type $8)") Then

            Return "plus.google.com/[+]?(?<googleplus>\w+)"

        ElseIf (Item = "LinkedIn Account (return type $9)") Then

            Return "linkedin.com/(?<linkedin>\w+)"

        ElseIf (Item = "YouTube Account (return type $10)") Then

            Return "youtube.com/(?<youtube>\w+)"

        ElseIf (Item = "HTML Tags (return type $11)") Then

            ' Captures the tag name: "<div class=a>" gives tag "div", and the lookahead requires a
            ' closing > without consuming it.
            Return "<(?<!--)\s*(?<tag>\w+)[^<>]*?(?=\>)"

        ElseIf (Item = "Image Tags (return type $12)") Then

            Return "<(?<!--)\s*img(?<ImgSrc>[^<>]*)+[^<]*"

        ElseIf (Item = "Script Revision Markers (return type $13)") Then

            ' Matches any run of 32 lowercase hexadecimal characters.
            Return "[0-9a-f]{32}"

        ElseIf (Item = "URI Definitions (return type $14)") Then

            ' Captures the text inside a CSS url(...) whose address has a scheme or path separator
            ' and a dotted name.
            Return "url\(\s*(?<URL>\w+(?:://|[:/])\w+[.]\w+[/]?.+)\)"

        ElseIf (Item = "CSS Documentation (return type $15)") Then

            ' Matches the words chapter, appendix or part and captures them as include.
            Return "(?<include>chapter|appendix|part)"

        End If

        Return String.Empty

    End Function

End Class
End Namespace
