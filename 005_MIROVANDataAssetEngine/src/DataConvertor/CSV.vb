' Converts delimited text into DataSet XML. CSVToXML reads each record with a TextFieldParser
' split on the shared separator, and builds one table whose string columns come from the first
' record. It then returns the XML of a data set named root that holds that table. The shared
' constructor checks the license once and sets the separator and text qualifier to the defaults
' before any shared member runs, so CSVToXML splits on a comma. The shared header array holds the
' column names of the latest call.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace DataConvertor

<LicenseProvider(GetType(UserLicenseProvider))>
Public NotInheritable Class CSV

#Region "CSV Functions"

#Region "Private Members"

    Private Shared _XMLToCSV As Regex
    Private Shared _XMLTagsToCSV As Regex
    Private Shared _CSVToXML As Regex
    Private Shared _CSVFields As Regex
    Private Shared _CSVHeaders As String()

    Private Shared _Separator As Char

    Private Shared _TextQualifier As Char

#End Region

#Region "Public Members"

    Public Const DefaultSeparator As Char = ","c
    Public Const DefaultTextQualifier As Char = """"c

#End Region


#Region "XML To CSV"

    Public Shared Function CSVToXML(ByVal content As String,
                                    Optional ByVal hasHeaders As Boolean = True) As String
        ' Each record becomes a row element of the root, its fields named by the header (else Column1..n).
        Dim table As New DataTable("row")
        ' Quoted fields may hold separators and line breaks because enclosed fields are enabled; a
        ' line the parser cannot read makes ReadFields throw a MalformedLineException.
        Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(New IO.StringReader(content))
            parser.SetDelimiters(_Separator.ToString)
            parser.HasFieldsEnclosedInQuotes = True
            While Not parser.EndOfData
                Dim fields As String() = parser.ReadFields()
                If table.Columns.Count = 0 Then
                    ' Header names pass through EncodeLocalName so they are valid XML element
                    ' names; for example, "Unit Price" becomes "Unit_x0020_Price". Two equal
                    ' header names make Columns.Add throw.
                    _CSVHeaders = Enumerable.Range(1, fields.Length).Select(Function(i) If(hasHeaders, System.Xml.XmlConvert.EncodeLocalName(fields(i - 1)), "Column" & i)).ToArray()
                    For Each header As String In _CSVHeaders
                        table.Columns.Add(header)
                    Next
                    If hasHeaders Then Continue While
                End If
                ' Take drops fields beyond the column count, which Rows.Add would reject. A
                ' shorter record leaves its last columns null, and null columns are left out of
                ' that row's XML.
                table.Rows.Add(fields.Take(table.Columns.Count).Cast(Of Object).ToArray())
            End While
        End Using
        Dim data As New DataSet("root")
        data.Tables.Add(table)
        ' For the records "Name,Age" then "Ann,30", the indented result holds
        ' <root><row><Name>Ann</Name><Age>30</Age></row></root>.
        Return data.GetXml()
    End Function
#End Region

#End Region

#Region "Constructor"

    Shared Sub New()
        ' Runs once per type before its first use. A failed license check throws here, and every
        ' later access to the type then fails with a TypeInitializationException.
        LicenseManager.Validate(GetType(CSV))

        _XMLToCSV = New Regex("^(<(?<Field>.+?)>" + _
                                "((?<Value>.+?)" & DefaultSeparator & "?)+" + _
                    "</\k<Field>>" & vbCrLf + ")+$",
                            RegexOptions.IgnoreCase _
                          Or RegexOptions.RightToLeft)

        _XMLTagsToCSV = New Regex("(</?(?<Value>.+?)>)+?",
                                RegexOptions.IgnoreCase _
                              Or RegexOptions.RightToLeft)

        _CSVToXML = New Regex("^(""?(?<Value>.+?)(?<!"")""?(,|$))+?" & vbCrLf,
                                RegexOptions.IgnoreCase)

        _CSVFields = New Regex("\G(^|,)((""(?<Field>[^""]*)""|(?<Field>[^,]*)))",
                                RegexOptions.IgnoreCase)

        _Separator = DefaultSeparator

        _TextQualifier = DefaultTextQualifier

    End Sub

#End Region

End Class

End Namespace
