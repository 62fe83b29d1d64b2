Imports System.Text.RegularExpressions
Imports MIROVAN.ExprEvalEngine.DataConvertor
Imports System.ComponentModel

Namespace ExprEvalEngine
''' <summary>
''' Loads delimited text into a DataSet named "Data" holding one table named "Table". It keeps the
''' text exactly as given (CSV) and also a rebuilt delimited copy (GetCSV, Data).
''' </summary>
<Serializable> _
Public Class DataCSV
    Implements IDisposable
    Public Const DefaultSeparator As Char = ","c
    Public Const DefaultTextQualifier As Char = """"c

#Region " Private Variables "

    Private _csv As String = Nothing
    Private _delimitCSV As String = Nothing
    Private _containsheader As Boolean = True

    Private _addIDColumn As Boolean = False
    Private _strDataName As String = Nothing
    Private _strTableName As String = Nothing
    Private _chrNullCharacter As Char = ""
    Private _chrNewColumn As Char = DefaultSeparator
    Private _arColumnHeaders As String()
    Private _bTruncate As Boolean = True
    Private regexRemoveEmptyLines As Regex
    Private regexParseString As Regex
    Private regexRemoveStartEndQuotes As Regex
    Private regexRemoveDblEscapedQuotes As Regex
    Private _ds As DataSet

    <System.Xml.Serialization.XmlIgnore(), Browsable(False)> _
    Protected Disposed As Boolean

#End Region

#Region " Constructor "

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Parses at once, using a comma separator, a double-quote qualifier and a header row.
    ''' </summary>
    Public Sub New(ByVal strCSV As String)

        '' do a line by line convert
        Me.Load(strCSV, DefaultSeparator, DefaultTextQualifier, True)

    End Sub
#End Region

#Region " Interface "

#Region " IDisposable Interface "

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.Disposed Then
            If disposing Then

            End If

        End If
        Me.Disposed = True
    End Sub

#End Region

#End Region

#Region " Properties "
    ''' <summary>
    ''' Gets the CSV Data
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.Xml.Serialization.XmlIgnore(), Browsable(False)> _
    Public ReadOnly Property CSV() As String
        Get
            Return Me._csv
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore(), Browsable(False)> _
    Public ReadOnly Property RowCount() As Integer
        Get
            If Not Me._ds Is Nothing Then
                ' The Integer count is used as a Boolean, so any table at all lets the first
                ' table's rows be counted. With no DataSet, or a DataSet with no tables, the
                ' result is 0.
                If Me._ds.Tables.Count Then
                    Return Me._ds.Tables(0).Rows.Count
                End If
            End If
            Return 0
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore(), Browsable(False)> _
    Public ReadOnly Property Data() As String()
        Get
            ' This splits on the full CRLF pair. Before the first load _delimitCSV is Nothing and
            ' this throws.
            Return Me._delimitCSV.Split(New String() {vbCrLf}, StringSplitOptions.None)
        End Get
    End Property

    ''' <summary>
    ''' Is first row the Header
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data CSV"), _
    Description("The CSV Data has a Column Header."), DisplayName("Header")> _
    Public Property Header() As Boolean
        Get
            Return Me._containsheader
        End Get
        Set(ByVal value As Boolean)
            Me._containsheader = value
        End Set
    End Property

    ''' <summary>
    ''' Data Separator
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data CSV"), _
    Description("The CSV Data Character Separator."), DisplayName("Separator")> _
    Public Property Separator() As Char
        Get
            Return Me._chrNewColumn
        End Get
        Set(ByVal value As Char)
            Me._chrNewColumn = value
        End Set
    End Property

    ''' <summary>
    ''' Data Text Qualifier
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data CSV"), _
    Description("The CSV Data Text Qualifier."), DisplayName("Text Qualifier")> _
    Public Property TextQualifier() As Char
        Get
            ' The text qualifier is stored in _chrNullCharacter; every use of that field in this
            ' class is the qualifier.
            Return Me._chrNullCharacter
        End Get
        Set(ByVal value As Char)
            Me._chrNullCharacter = value
        End Set
    End Property

    ''' <summary>
    ''' Adds the Null value character to all data values in the data set
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.Xml.Serialization.XmlIgnore(), Browsable(False)> _
    Public Property Truncate() As Boolean
        Get
            Return Me._bTruncate
        End Get
        Set(ByVal value As Boolean)
            Me._bTruncate = value
        End Set
    End Property

    ''' <summary>
    ''' Data Set Name
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data CSV"), _
    Description("The Name of the Data Set for the CSV Data."), DisplayName("Data Name")> _
    Public Property DataName() As String
        Get
            Return Me._strDataName
        End Get
        Set(ByVal value As String)
            Me._strDataName = value
        End Set
    End Property

    ''' <summary>
    ''' Data Table Name
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Data CSV"), _
    Description("The Name of the Data Table for the CSV Data."), DisplayName("Table Name")> _
    Public Property TableName() As String
        Get
            Return Me._strTableName
        End Get
        Set(ByVal value As String)
            Me._strTableName = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the DataSet
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <System.Xml.Serialization.XmlIgnore(), Browsable(False)> _
    Public Property DataSet() As DataSet
        Get
            Return Me._ds
        End Get
        Set(ByVal value As DataSet)
            Me._ds = value
        End Set
    End Property

    Public ReadOnly Property DataTable() As DataTable
        Get
            ' Unlike RowCount there is no guard here: before any load _ds is Nothing and this
            ' throws.
            Return Me._ds.Tables(0)
        End Get
    End Property

    Public ReadOnly Property DataRows() As DataRowCollection
        Get
            Return Me.DataTable.Rows
        End Get
    End Property

#End Region

#Region " Methods "

    Public Sub Clear()

        Me._csv = Nothing
        Me._delimitCSV = Nothing

        Me._arColumnHeaders = Nothing

        ' The DataSet is disposed but the reference is kept, so the next CSVToDS clears and reuses
        ' the same object instead of creating a new one.
        If Not Me._ds Is Nothing Then Me._ds.Dispose()

    End Sub

    Public Sub Load(ByVal strCSV As String)

        Me.Load(strCSV, DefaultSeparator, DefaultTextQualifier, True)

    End Sub

    Public Sub Load(ByVal strCSV As String, ByVal chrNewColumn As Char)

        Me.Load(strCSV, chrNewColumn, DefaultTextQualifier, True)

    End Sub

    Public Sub Load(ByVal strCSV As String, ByVal chrNewColumn As Char, ByVal bColumnHeader As Boolean)

        Me.Load(strCSV, chrNewColumn, DefaultTextQualifier, bColumnHeader)

    End Sub

    Public Sub Load(ByVal strCSV As String, ByVal chrNewColumn As Char, ByVal chrNullChar As Char)

        Me.Load(strCSV, chrNewColumn, chrNullChar, True)

    End Sub

    ''' <summary>
    ''' All Load overloads end here. The arguments replace Separator, TextQualifier and Header, so
    ''' values set through those properties beforehand do not survive a load.
    ''' </summary>
    Public Sub Load(ByVal strCSV As String, ByVal chrNewColumn As Char, ByVal chrNullChar As Char, ByVal bColumnHeader As Boolean)

        ' Clearing first drops the previous headers and text before the new settings are stored.
        Me.Clear()

        Me._csv = strCSV

        Me._chrNewColumn = chrNewColumn
        Me._chrNullCharacter = chrNullChar
        Me._containsheader = bColumnHeader

        Me._delimitCSV = Me._csv

        ' CSVToDS builds its regexes from the separator and qualifier, so both fields must be
        ' assigned before this call.
        Me.CSVToDS(Me._delimitCSV)

    End Sub
    ''' <summary>
    ''' Loads the CSV from a String
    ''' </summary>
    ''' <param name="strCSV"></param>
    ''' <param name="bContainsHeader"></param>
    ''' <remarks></remarks>
    Public Sub Load(ByVal strCSV As String, ByVal bContainsHeader As Boolean)

        Me.Load(strCSV, DefaultSeparator, DefaultTextQualifier, bContainsHeader)

    End Sub

    Public Sub LoadFile(ByVal strCSVFileName As String)

        Me.LoadFile(strCSVFileName, DefaultSeparator, DefaultTextQualifier, True)

    End Sub

    Public Sub LoadFile(ByVal strCSVFileName As String, ByVal bContainsHeader As Boolean)

        Me.LoadFile(strCSVFileName, DefaultSeparator, DefaultTextQualifier, bContainsHeader)

    End Sub

    Public Sub LoadFile(ByVal strCSVFileName As String, ByVal chrNewColumn As Char)

        Me.LoadFile(strCSVFileName, chrNewColumn, DefaultTextQualifier, True)

    End Sub

    Public Sub LoadFile(ByVal strCSVFileName As String, ByVal chrNewColumn As Char, ByVal bColumnHeader As Boolean)

        Me.LoadFile(strCSVFileName, chrNewColumn, DefaultTextQualifier, bColumnHeader)

    End Sub

    Public Sub LoadFile(ByVal strCSVFileName As String, ByVal chrNewColumn As Char, ByVal chrNullChar As Char)

        Me.LoadFile(strCSVFileName, chrNewColumn, chrNullChar, True)

    End Sub

    Public Sub LoadFile(ByVal strCSVFileName As String, ByVal chrNewColumn As Char, ByVal chrNullChar As Char, ByVal bColumnHeader As Boolean)

        Dim resRead As New MIROVAN.MIROVANLib.ResourceManager
        ' The file is read before Clear, so if ReadFile throws, the previously loaded data is
        ' still in place.
        Dim strCSV As String = resRead.ReadFile(strCSVFileName)
        Me.Clear()

        Me._csv = strCSV
        Me._chrNewColumn = chrNewColumn
        Me._chrNullCharacter = chrNullChar
        Me._containsheader = bColumnHeader


        Me._delimitCSV = Me._csv

        ' From the read onward these are the same steps as Load.
        Me.CSVToDS(Me._delimitCSV)

    End Sub

#Region " DataSet "

    Public Function GetXML() As String

        ' Before any load there is no DataSet, and the literal "<Dataset />" is returned.
        If Not Me._ds Is Nothing Then

            If Me._bTruncate Then
                Return Me._ds.GetXml
            Else
                ' This works on a copy, so the untruncated output never changes _ds.
                Dim ds As DataSet = Me._ds.Clone
                ds.ReadXml(New IO.StringReader(Me._ds.GetXml))

                ds.ReadXmlSchema(New IO.StringReader(Me._ds.GetXmlSchema))
                ds.Namespace = Nothing
                ds.Namespace = Me._ds.Namespace

                Return ds.GetXml
            End If

        Else
            Return "<Dataset />"
        End If

    End Function

#End Region

    Public Function GetCSV(Optional ByVal addIDColumn As Boolean = False, Optional ByVal strIDColumn As String = "") As String

        ' Comparing a Char to Nothing tests for Chr(0), meaning no qualifier; in that case the
        ' rebuilt text comes back unchanged. Otherwise every separator is wrapped in the
        ' qualifier: with a comma and a double quote, a,b,c becomes a","b","c. The first and last
        ' field of each line get no outer qualifier.
        If _chrNullCharacter = Nothing Then
            Return Me._delimitCSV
        Else
            Return Me._delimitCSV.Replace(CChar(Me._chrNewColumn), CStr(Me._chrNullCharacter) & CStr(Me._chrNewColumn) & Me._chrNullCharacter)
        End If

    End Function

    Private Sub CSVToDS(ByVal strCSV As String)

        ' These names are reset on every load, so DataName and TableName values set beforehand are
        ' replaced by "Data" and "Table".
        Me._strDataName = "Data"
        Me._strTableName = "Table"

        ' The first load creates the DataSet; later loads clear the rows and tables of the
        ' existing one.
        If Me._ds Is Nothing Then
            Me._ds = New DataSet(Me._strDataName)
        Else
            Me._ds.Clear()
            Me._ds.Tables.Clear()
            Me._ds.DataSetName = Me._strDataName
        End If

        ' One table is added on every load, even for empty input, so DataTable has a table to
        ' return after any load.
        Me._ds.Tables.Add(Me._strTableName)

        ''  lets remove empty entries in the data
        Me.regexRemoveEmptyLines = New Regex("^\t+\r*$\n", _
                                             RegexOptions.IgnoreCase Or _
                                             RegexOptions.Multiline Or _
                                             RegexOptions.IgnorePatternWhitespace)

        ' Only lines made of one or more tabs, with optional CR, followed by a line feed are
        ' dropped. A completely empty line is kept and reaches the split below.
        strCSV = Me.regexRemoveEmptyLines.Replace(strCSV, String.Empty)

        ''   setup regex code to fix the double quote issue
        Me.regexParseString = New Regex("(?:^|" & Regex.Escape(CStr(Me._chrNewColumn)) & ")" & _
        "(\" & Me._chrNullCharacter & "[^\" & Me._chrNullCharacter & "]*(?:\" & _
         Me._chrNullCharacter & Me._chrNullCharacter & "[^\" & Me._chrNullCharacter & "]*)*\" & Me._chrNullCharacter & _
        "|[^" & Me._chrNewColumn & "]*)", RegexOptions.IgnoreCase Or RegexOptions.Compiled)

        ' The field pattern above escapes the separator outside its character class. This pattern
        ' strips one outer qualifier pair.
        Me.regexRemoveStartEndQuotes = New Regex("^" & Me._chrNullCharacter & "(.*)" & Me._chrNullCharacter & "$", _
                                                 RegexOptions.IgnoreCase)
        ' Example header cell "a""b": the pattern above strips the outer pair to give a""b, this
        ' one collapses it to a"b, and the header loop then removes any qualifier left, giving ab.
        ' Header names never contain the qualifier.
        Me.regexRemoveDblEscapedQuotes = New Regex(Me._chrNullCharacter & Me._chrNullCharacter, _
                                                   RegexOptions.IgnoreCase)

        ''  split apart csv to an array of strings by line breaks
        Me._arColumnHeaders = strCSV.Split(CChar(vbLf))

        ''  lets check that there is something in the header
        ''  
        If Me._containsheader AndAlso Me._arColumnHeaders.Length Then

            ''  since there is no regex splitting function lets split here
            ''  if there is a header row
            Dim arLines As String() = Me._arColumnHeaders
            Me._arColumnHeaders = regexParseString.Split(Me._arColumnHeaders(0))

            ' From here _delimitCSV is rebuilt: header names first, then one line per accepted
            ' row, so it can differ from CSV. Two header cells with the same cleaned name make
            ' Columns.Add throw.
            Me._delimitCSV = ""

            ''  now lets check if there is anything there.
            If Me._arColumnHeaders.Length Then
                ''
                ''  this takes out the " quote mark if it is at the start and end of the string
                ''
                ''  i suggest double escaping the quotes in the CSV file for option 2 for the XMLTruncate
                ''
                For intColumn As Integer = 0 To Me._arColumnHeaders.Length - 2

                    ''  lets remove the start and end string qualifiers foring the find of the ending
                    ''  qualifier
                    Me._arColumnHeaders(intColumn) = regexRemoveStartEndQuotes.Replace(Me._arColumnHeaders(intColumn), "$1")

                    ''  now lets remove the blind single escaped qualifiers.
                    Me._arColumnHeaders(intColumn) = regexRemoveDblEscapedQuotes.Replace(Me._arColumnHeaders(intColumn), Me._chrNullCharacter)

                    ''  in the event that the csv wasn't generated by ADO c#, will be
                    ''  doing a final check for any remaining character mark
                    Me._arColumnHeaders(intColumn) = Me._arColumnHeaders(intColumn).Replace(Me._chrNullCharacter, "")

                    ''  create the datasets
                    Me._ds.Tables(0).Columns.Add(Me._arColumnHeaders(intColumn))
                    Me._delimitCSV &= Me._arColumnHeaders(intColumn) & Me._chrNewColumn

                Next


            End If
            Me._arColumnHeaders = arLines

        Else

            ''  lets count the number of columns in the first row
            ''  we have to assume that there is no header when
            ''  there is no column header
            Dim inColumnCount As Integer = Me.regexParseString.Matches(Me._arColumnHeaders(0)).Count
            ' The column count is the number of regex matches in the first line.
            For intColumn As Integer = 1 To inColumnCount
                ' Generated names are "Column 1", "Column 2" and so on, with a space, starting at
                ' 1.
                Me._ds.Tables(0).Columns.Add("Column " & intColumn)
                Me._delimitCSV &= "Column " & intColumn & Me._chrNewColumn
            Next

        End If

        If Me._arColumnHeaders.Length Then
            ' Drops the trailing separator the loop appended and ends the header line: "Name,Age,"
            ' becomes "Name,Age" followed by CRLF.
            Me._delimitCSV = Me._delimitCSV.Remove(Me._delimitCSV.Length - 1) & vbCrLf
        Else
            Me._delimitCSV = ""
        End If

        ''  lets load the rows of the table
        For intRow As Integer = If(Me._containsheader, 1, 0) To Me._arColumnHeaders.Length - 1

            Dim dr As DataRow = Me._ds.Tables(0).NewRow
            ' ParseRow fills dr from line intRow; the row is added only when it returns True.
            Dim bUseRow As Boolean = Me.ParseRow(intRow, dr)
            If bUseRow Then
                Me._ds.Tables(0).Rows.Add(dr)
                Me._delimitCSV &= Me.CSVRowCorrection(String.Join(CStr(Me._chrNewColumn), dr.ItemArray)) & Me._chrNewColumn & vbCrLf
            End If

        Next

        ''  lets remove the last carage return..!
        ''

        If Len(Me._delimitCSV) > 2 Then
            ' Strips the final CRLF; text of two characters or fewer becomes an empty string.
            Me._delimitCSV = Me._delimitCSV.Remove(Me._delimitCSV.Length - 2, 2)
        Else
            Me._delimitCSV = ""
        End If

        ''  accept the changes
        Me._ds.AcceptChanges()

    End Sub

    ''' <summary>
    ''' Fills dr from one line and returns True when the line yielded at least one regex match. dr
    ''' is late-bound, so Item is resolved at run time.
    ''' </summary>
    Private Function ParseRow(ByVal intRow As Integer, ByVal dr As Object, Optional ByRef drIgnored As DataRow = Nothing) As Boolean

        ''  returns true id the row is added to the dataset and false if it is ignored.

        ''  split apart string by regex expressions
        Dim colRow As MatchCollection = Me.regexParseString.Matches(Me._arColumnHeaders(intRow))
        If colRow.Count Then

            For intColumn As Integer = 0 To colRow.Count - 1

                Dim strContent As String = colRow(intColumn).Groups(1).Value

                ''  Process quotation marks
                If strContent.Length > 2 AndAlso strContent(0) = Me._chrNullCharacter AndAlso strContent(strContent.Length - 1) = Me._chrNullCharacter Then
                    ' Only fields longer than two characters that start and end with the qualifier
                    ' are unwrapped, with doubled qualifiers collapsed: "a""b" gives a"b. A field
                    ' of exactly two qualifiers is stored as is.
                    strContent = strContent.Substring(1, strContent.Length - 2).Replace(New String(Me._chrNullCharacter, 2), Me._chrNullCharacter)
                End If

                dr.Item(intColumn) = strContent

            Next

            Return True

        ElseIf Not drIgnored Is Nothing Then

            For intColumny = 0 To dr.Table.Rows.Count - 1
                dr.Item(intColumny) = New String(dr.Item(intColumny))
            Next

        End If

        Return False

    End Function


    Private Sub AddNullID()

    End Sub

    Private Sub SortDataSetByColumn()

    End Sub

    Public Sub SaveFile(ByVal strFile As String)

        ''  save the file out to csv again
        ''  probably only want to load and save if we are transposing

        ''  ensure that the .xsd file is not saved.

    End Sub

    Public Shared Function Transpose(ByVal dt As DataTable) As DataTable

        Dim dtNew As New DataTable(dt.TableName)

        ''  add a column to the first table that contains the name of the column in the database
        ''  add the other rows in the table.

        For intRow As Integer = 0 To dt.Rows.Count - 1

            Dim dr As DataRow = dtNew.NewRow
            If dtNew.Rows.Count Then
                For intColumn As Integer = 0 To dt.Columns.Count - 1
                    dtNew.Columns.Add(New DataColumn)
                Next
            End If

            For Each dc As DataColumn In dt.Columns

            Next


            dtNew.Rows.Add(dr)

        Next

        Return Nothing

    End Function

    Public Shared Function Transpose(ByVal strCSV As String, Optional ByVal bHeader As Boolean = True) As String

        Dim objData As DataCSV = New DataCSV(strCSV)

        Return Nothing

    End Function

    ''' <summary>
    ''' Converts an XML string to a CSV format
    ''' </summary>
    ''' <param name="strXML"></param>
    ''' <param name="tableName"></param>
    ''' <returns></returns>
    Public Shared Function XMLToCSV(ByVal strXML As String, Optional ByVal tableName As String = "") As String

        'Convert XML to Dataset
        Dim xmlData As DataSet = New DataSet()
        ' ReadXml throws on malformed XML.
        xmlData.ReadXml(New IO.StringReader(strXML))

        Return Nothing

    End Function

#End Region

End Class
End Namespace
