Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports cynelin_bioinformatics
Imports System.Data
Imports System.Data.DataTable
Imports System.Text.RegularExpressions
Imports System.Xml.Serialization
Imports ExcelDataReader

''' <summary>
''' Represents a Comma Separated Value (CSV) formatted Data Set.
''' </summary>
<ComponentModel.LicenseProviderAttribute(GetType(CyneLin_DLL_Licensing_Provider.LicenseProvider))> _
<Serializable()>
Public Class DataCSV : Implements IDisposable
    ''' <summary>
    ''' Shared defaults used by the shared Transpose. An instance starts with Separator and
    ''' TextQualifier at Chr(0) until they are set or passed to Load.
    ''' </summary>
    Public Const DefaultSeparator As Char = ","c
    Public Const DefaultTextQualifier As Char = """"c
    Dim _header As String
    Dim _data As String
    Dim _UseHeader As Boolean
    Dim _useTextQualifier As Boolean
    Dim _seperator As String
    Dim _textQualifier As String
    Dim _CSVseperator As Char
    Dim _CSVTextQualifier As Char
    Dim _CSVData() As String
    Dim _truncate As Boolean
    Dim _CleanDataPattern As Regex
    Dim _CleanDataEmptyPattern As Regex
    Dim _CleanDataMultiPattern As Regex
    Dim _CleanDataMultiSplitPattern As Regex

    Dim _dataset As DataSet

    ''' <summary>
    ''' This only sets the flag, and any second call returns at the first check.
    ''' </summary>
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Me.Disposed = True Then Exit Sub
        Me.Disposed = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The Integer 1 is converted to True for the disposing parameter.
        Me.Dispose(1)
        GC.SuppressFinalize(Me)
    End Sub

    '''<summary>
    ''' Set to <b>True</b> of the Object is Disposed.
    ''' </summary>
    <XmlIgnore()>
    <Browsable(0)> _
    Protected Disposed As Boolean

    ''' <summary>
    ''' Runs once per type before first use. LicenseManager.Validate throws a LicenseException when
    ''' no valid license is granted, so no instance can be created then.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataCSV))
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' f may be a file path or CSV text, as in Load. At this point the separator and qualifier are
    ''' still Chr(0) and Header is False.
    ''' </summary>
    Public Sub New(f As String)
        Me.Load(f)
    End Sub

    ''' <summary>
    ''' Gets the CSV Formatted Data.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()>
    Public ReadOnly Property CSV As String
        Get
            Return Me.GetCSV()
        End Get
    End Property

    ''' <summary>
    ''' Gets the number of Rows in the CSV Data Set.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()>
    Public ReadOnly Property RowCount As Integer
        Get
            If Me.DataTable Is Nothing Then Return 0
            Return Me.dataTable.Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' Gets the parsed array of data from the CSV Dataset.
    ''' </summary>
    <Browsable(False)> _
    <XmlIgnore()>
    Public ReadOnly Property Data() As String()
        Get
            ' Returns the array itself, not a copy, so changes a caller makes to it show here.
            Return Me._CSVData
        End Get
    End Property

    ''' <summary>
    ''' Gets or sets if the CSV Data has a Column Header.
    ''' </summary>
    <DisplayName("Header")> _
    <Category("Data CSV")>
    <Description("The CSV Data has a Column Header.")>
    Public Property Header As Boolean
        Get
            Return Me._UseHeader
        End Get
        Set(value As Boolean)
            Me._UseHeader = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Separator Character Character for the CSV Dataset.
    ''' </summary>
    <DisplayName("Separator")> _
    <Category("Data CSV")> _
    <Description("The CSV Data Character Separator.")> _
    Public Property Separator As Char
        Get
            Return Me._CSVseperator
        End Get
        Set(value As Char)
            Me._CSVseperator = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Text Qualifier Character for the CSV Dataset.
    ''' </summary>
    <Category("Data CSV")>
    <DisplayName("Text Qualifier")>
    <Description("The CSV Data Text Qualifier.")>
    Public Property TextQualifier As Char
        Get
            Return Me._CSVTextQualifier
        End Get
        Set(value As Char)
            Me._CSVTextQualifier = value
        End Set
    End Property

    <XmlIgnore()>
    <Browsable(False)> 
    Public Property Truncate As Boolean
        Get
            Return Me._truncate
        End Get
        Set(value As Boolean)
            Me._truncate = value
        End Set
    End Property

    '''<summary>
    ''' Gets or sets the 'Datset.DataName' Property.
    ''' </summary>
    <Category("Data CSV")>
    <DisplayName("Data Name")>
    <Description("The Name of the Data Set for the CSV Data.")>
    Public Property DataName As String
        Get
            Me.CheckDataset()
            Return Me._dataset.DataSetName
        End Get
        Set(value As String)
            Me.CheckDataset()
            Me._dataset.DataSetName = value
        End Set
    End Property

    '''<summary>
    ''' Gets or sets the 'Datset.Tables(0).TableName' Property.
    ''' </summary>
    <Category("Data CSV")>
    <DisplayName("Table Name")>
    <Description("The Name of the Data Table for the CSV Data.")>
    Public Property TableName As String
        Get
            Me.CheckDataset()
            ' Tables(0) needs at least one table in the set. With none, the indexer throws
            ' IndexOutOfRangeException.
            Return Me._dataset.Tables(0).TableName
        End Get
        Set(value As String)
            Me.CheckDataset()
            Me._dataset.Tables(0).TableName = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Dataset container for the CSV Dataset.
    ''' </summary>
    <XmlIgnore()>
    <Browsable(0)>
    Public Property DataSet As DataSet
        Get
            Me.CheckDataset()
            Return Me._dataset
        End Get
        Set(value As DataSet)
            ' The value is stored as given, without checks. The other members read its first
            ' table.
            Me._dataset = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the DataTable object of the first table in the CSV Dataset.
    ''' </summary>
    Public ReadOnly Property DataTable As DataTable
        Get
            Me.CheckDataset()
            Return Me.DataSet.Tables(0)
        End Get
    End Property

    ''' <summary>
    ''' Returns the Rows Collection of the Datatable object for the first table in the CSV Dataset.
    ''' </summary>
    Public ReadOnly Property DataRows As DataRowCollection
        Get
            Return Me.DataTable.Rows
        End Get
    End Property
    
    ''' <summary>
    ''' Clear the CSV Dataset.
    ''' </summary>
    Public Sub Clear()
        ' Separator and qualifier go back to Chr(0) and Header to False, so a later one-argument
        ' Load uses those values. Truncate keeps its value.
        Me._UseHeader = Nothing
        Me._useTextQualifier = Nothing
        Me._seperator = Nothing
        Me._textQualifier = Nothing
        Me._CSVseperator = Chr(0)
        Me._CSVTextQualifier = Chr(0)
        Me._data = Nothing
        Me._header = Nothing
        Me._CSVData = Nothing
        Me._dataset = Nothing
    End Sub

    ''' <summary>
    ''' Loads the CSV Dataset from a string value.
    ''' </summary>
    ''' <param name="input"></param>
    Public Sub Load(input As String)
        Me.Load(input, Me._CSVseperator, Me._CSVTextQualifier, Me._UseHeader)
    End Sub

    ''' <summary>
    ''' Loads the CSV Dataset from a string value.
    ''' </summary>
    ''' <param name="input"></param>
    ''' <param name="seperator"></param>
    Public Sub Load(input As String, seperator As Char)
        Me.Load(input, seperator, Me._CSVTextQualifier, Me._UseHeader)
    End Sub

    ''' <summary>
    ''' Loads the CSV Dataset from a string value.
    ''' </summary>
    ''' <param name="input"></param>
    ''' <param name="seperator"></param>
    ''' <param name="hasHeader"></param>
    Public Sub Load(input As String, seperator As Char, hasHeader As Boolean)
        Me.Load(input, seperator, Me._CSVTextQualifier, hasHeader)
    End Sub

    ''' <summary>
    ''' Loads the CSV Dataset from a string value.
    ''' </summary>
    ''' <param name="input"></param>
    ''' <param name="seperator"></param>
    ''' <param name="textQualifier"></param>
    Public Sub Load(input As String, seperator As Char, textQualifier As Char)
        Me.Load(input, seperator, textQualifier, Me._UseHeader)
    End Sub

    ''' <summary>
    ''' Loads the CSV Dataset from a string value.
    ''' </summary>
    ''' <param name="input"></param>
    ''' <param name="seperator"></param>
    ''' <param name="textQualifier"></param>
    ''' <param name="hasHeader"></param>
    Public Sub Load(input As String, seperator As Char, textQualifier As Char, hasHeader As Boolean)
        Me._UseHeader = hasHeader
        Me._CSVseperator = seperator
        Me._CSVTextQualifier = textQualifier

        ' A string that names an existing file is replaced by that file's text. Any other string,
        ' including a missing path, is parsed as CSV text.
        If System.IO.File.Exists(input) Then
            Me._data = IO.File.ReadAllText(input)
        Else
            Me._data = input
        End If

        Me.ParseData()
    End Sub

    ''' <summary>
    ''' Loads the CSV Dataset from a string value.
    ''' </summary>
    ''' <param name="input"></param>
    ''' <param name="hasHeader"></param>
    Public Sub Load(input As String, hasHeader As Boolean)
        Me.Load(input, Me._CSVseperator, Me._CSVTextQualifier, hasHeader)
    End Sub

    ''' <summary>
    ''' Loads the CSV Dataset from a file.
    ''' </summary>
    ''' <param name="file"></param>
    Public Sub LoadFile(file As String)
        ' The file overloads assume a header when none is given, while Load keeps the stored
        ' Header setting.
        Me.LoadFile(file, Me._CSVseperator, Me._CSVTextQualifier, True)
    End Sub

    ''' <summary>
    ''' Loads the CSV Dataset from a file.
    ''' </summary>
    ''' <param name="file"></param>
    ''' <param name="hasHeader"></param>
    Public Sub LoadFile(file As String, hasHeader As Boolean)
        Me.LoadFile(file, Me._CSVseperator, Me._CSVTextQualifier, hasHeader)
    End Sub

    ''' <summary>
    ''' Loads the CSV Dataset from a file.
    ''' </summary>
    ''' <param name="file"></param>
    ''' <param name="seperator"></param>
    Public Sub LoadFile(file As String, seperator As Char)
        Me.LoadFile(file, seperator, Me._CSVTextQualifier, True)
    End Sub

    ''' <summary>
    ''' Loads the CSV Dataset from a file.
    ''' </summary>
    ''' <param name="file"></param>
    ''' <param name="seperator"></param>
    ''' <param name="hasHeader"></param>
    Public Sub LoadFile(file As String, seperator As Char, hasHeader As Boolean)
        Me.LoadFile(file, seperator, Me._CSVTextQualifier, hasHeader)
    End Sub

    ''' <summary>
    ''' Loads the CSV Dataset from a file.
    ''' </summary>
    ''' <param name="file"></param>
    ''' <param name="seperator"></param>
    ''' <param name="textQualifier"></param>
    Public Sub LoadFile(file As String, seperator As Char, textQualifier As Char)
        Me.LoadFile(file, seperator, textQualifier, True)
    End Sub

    ''' <summary>
    ''' Loads the CSV Dataset from a file.
    ''' </summary>
    ''' <param name="file"></param>
    ''' <param name="seperator"></param>
    ''' <param name="textQualifier"></param>
    ''' <param name="hasHeader"></param>
    Public Sub LoadFile(file As String, seperator As Char, textQualifier As Char, hasHeader As Boolean)
        ' This goes through Load, so a path that does not exist is parsed as CSV text instead of
        ' raising an error.
        Me.Load(file, seperator:=seperator, textQualifier:=textQualifier, hasHeader:=hasHeader)
    End Sub

    ''' <summary>
    ''' Gets the XML Data Structure for the CSV Dataset.
    ''' </summary>
    ''' <returns></returns>
    Public Function GetXML() As String
        Me.CheckDataset()
        Return Me._dataset.GetXml
    End Function

    ''' <summary>
    ''' Gets the CSV Formatted data for the CSV Dataset.
    ''' </summary>
    ''' <param name="allowHTML"></param>
    ''' <param name="escapeString"></param>
    ''' <returns></returns>
    Public Function GetCSV(Optional allowHTML As Boolean = False, Optional escapeString As String = "") As String
        Me.CheckDataset()
        Dim sb As New System.Text.StringBuilder

        'Header
        Dim n As Integer

        If Me._UseHeader Then
            For n = 0 To Me._dataset.Tables(0).Columns.Count - 1
                sb.Append(PrepareEntry(Me._CSVTextQualifier, Me._dataset.Tables(0).Columns(n)))
                ' A separator goes between entries and a CRLF only after the last one. A table
                ' with no columns writes no header line at all.
                If n < Me._dataset.Tables(0).Columns.Count - 1 Then sb.Append(Me._CSVseperator)
                If n = Me._dataset.Tables(0).Columns.Count - 1 Then sb.Append(vbCrLf)
            Next
        Else
            ' Without a header, a line of empty entries is still written so the output always
            ' starts with one header line. For three columns that is entry, separator, entry,
            ' separator, entry, CRLF.
            For n = 0 To Me._dataset.Tables(0).Columns.Count - 1
                sb.Append(PrepareEntry(Me._CSVTextQualifier, ""))
                If n < Me._dataset.Tables(0).Columns.Count - 1 Then sb.Append(Me._CSVseperator)
                If n = Me._dataset.Tables(0).Columns.Count - 1 Then sb.Append(vbCrLf)
            Next
        End If

        'Data Rows
        If Me._dataset.Tables(0).Rows.Count = 0 Then
            ' With no rows, only the header line is returned.
            Return sb.ToString
        End If

        Dim dr As DataRow, N2 As Integer

        For n = 0 To Me._dataset.Tables(0).Rows.Count - 1
            ' N is the same variable as n, since Visual Basic names are not case-sensitive.
            dr = Me._dataset.Tables(0).Rows(N)
            For N2 = 0 To Me._dataset.Tables(0).Columns.Count - 1
                sb.Append(PrepareEntry(Me._CSVTextQualifier, dr(N2)))
                If N2 < Me._dataset.Tables(0).Columns.Count - 1 Then sb.Append(Me._CSVseperator)
                If N2 = Me._dataset.Tables(0).Columns.Count - 1 Then sb.Append(vbCrLf)
            Next
        Next

        Return sb.ToString
    End Function

    Private Sub CleanData(instring As String)
        Me.CheckDataset()

        ' Lazy match, so each tag is removed only up to its first closing '>'.
        _CleanDataPattern = New Regex("<.+?>")
        _CleanDataEmptyPattern = New Regex("^\s+$")
        ' \s includes line breaks, so a run of nine or more whitespace characters spanning lines
        ' also becomes one separator.
        _CleanDataMultiPattern = New Regex("[\s]{9,}")

        instring = _CleanDataPattern.Replace(instring, "")
        instring = _CleanDataEmptyPattern.Replace(instring, "")
        instring = _CleanDataMultiPattern.Replace(instring, Separator)
    End Sub

    Private Function ValidateEntry(index As Integer, val As Object, Optional ByRef onRow As System.Data.DataRow = Nothing) As Boolean
        Return True
    End Function

    Private Sub ParseData()
        ' ParseSingleLine makes the same test with the result inverted, so the two never call each
        ' other back and forth.
        If Me._data.StartsWith(PrepareEntry(Me._CSVTextQualifier, Nothing)) = True Then
            Me.ParseSingleLine()
            Exit Sub
        End If

        Me.CheckDataset()
        Me.CleanData(Me._data)

        ' Tables(0).Clear below removes rows only, so columns from an earlier load stay in the
        ' table.
        Dim rows() As String, row As String

        'Init Header
        Me._dataset.Tables(0).Clear()

        'Split Each Row (at CR, LF or both, whatever the system's own line end)
        rows = Me._data.Split(ControlChars.Cr, ControlChars.Lf)

        'Get the Column Header or generate based on number of total columns
        Dim header() As String, n As Integer, N2 As Integer, InRow As Boolean, dr As DataRow, s As String
        Dim splitPattern As String, lastIndex As Integer, match As Match

        For n = 0 To rows.Length - 1
            row = rows(n)
            If row = "" Then Continue For

            ' With ',' as separator the pattern is "[,]". The separator sits in a character class
            ' unescaped, so ']', '\' or '^' change its meaning.
            splitPattern = String.Concat("[", Me.Separator, "]")
            If InRow Then splitPattern &= String.Format("|[\r\n]+(?=[{0}])", Me.TextQualifier)

            ' Each line is split on its own, with the row mode pattern once InRow is set.
            header = New Regex(splitPattern).Split(row)
            If InRow Then dr = _dataset.Tables(0).NewRow

            ' Assigning N2 in the body changes the next index the loop visits. The upper bound was
            ' fixed when the loop started.
            For N2 = 0 To header.Length - 1
                s = header(N2)
                ' With holds the string that s referred to on entry. Later assignments to s do not
                ' change what .Length, .Chars and .StartsWith test.
                With s
                    ' Check if splitting the non-quoted column on a separator value alone would split quoted cell content.
                    ' If such a split CAN be created combine back the contents of the quoted cell (including accounting for 
                    'column content which contains the separator character).
                    If InRow OrElse .Length = 0 OrElse (.Length > 0 AndAlso .Chars(0) <> Me.TextQualifier) Then
                    Else
                        lastIndex = -1
                        ' The qualifier goes into the pattern unescaped, so it must be a character
                        ' that is literal in a regular expression. The search runs over this line,
                        ' and a span's ends are counted in columns (the separators before them), as
                        ' N2 is.
                        match = Regex.Match(row, String.Concat(Me.TextQualifier, "[^", Me.TextQualifier, "]*", Me.TextQualifier), RegexOptions.Singleline Or RegexOptions.CultureInvariant)

                        While match.Success
                            lastIndex = (row.Substring(0, match.Index + match.Length).Split(Me.Separator).Length - 1)
                            If (row.Substring(0, match.Index).Split(Me.Separator).Length - 1) = N2 Then
                                ' The cells of the span that starts here join back into one, and the
                                ' loop step then moves past them.
                                s = String.Join(Me.Separator, header, N2, lastIndex - N2 + 1)
                                N2 = lastIndex
                                Exit While
                            End If

                            match = match.NextMatch
                        End While
                    End If

                    If InRow Then
                        'Get Column Data

                        'Prepare Quotes
                        If .StartsWith(Me.TextQualifier) Then remove_first(s)
                        If .EndsWith(Me.TextQualifier) Then remove_last(s)

                        ' This removes every qualifier in the cell, including ones inside the
                        ' text, not only the outer pair.
                        Dim badchars() As String = New String() {Me.TextQualifier}

                        For Each C As String In badchars          ' Use For Each loop over characters.
                            s = s.Replace(C.ToString, vbNullString)                       ' Use Replace method.
                        Next C

                        s = s.Replace(Me.Separator, Me.Separator)

                        ' Line breaks inside a cell become spaces, so a CRLF pair turns into two
                        ' spaces.
                        s = s.Replace(Chr(10), " ")
                        s = s.Replace(Chr(13), " ")

                        ' An entry that fails validation ends the row, and the remaining columns stay unset.
                        If Me.ValidateEntry(N2, s, dr) = False Then Exit For

                        ' Truncate only trims surrounding whitespace; content is never shortened.
                        If Me.Truncate Then s = s.Trim
                        ' Assigned by position, so N2 must be below the column count.
                        dr(N2) = s
                    Else
                        'Get Columns
                        If .StartsWith(Me.TextQualifier) Then
                            s = s.Substring(1)
                        End If

                        For Each C As String In New String() {Me.TextQualifier}
                            'Use For Each loop over characters.
                            s = s.Replace(C.ToString, vbNullString) ' Use Replace method.
                        Next C

                        If .StartsWith(Me.TextQualifier) Then
                            'Data value
                            If .Length > 1 AndAlso .Substring(1).Contains(Me.Separator) Then
                                s &= Me.Separator
                                N2 += 1
                                Continue For
                            End If
                        End If

                        ' A column with an empty name gets a default name. A name already in the
                        ' table, compared case-insensitively, throws DuplicateNameException.
                        _dataset.Tables(0).Columns.Add(New DataColumn(s))
                    End If
                End With
            Next

            If InRow = False Then
                InRow = True
                ' Without a header, n is lowered by one so Continue For revisits the same line,
                ' now parsed as data with InRow True.
                If Not Me._UseHeader Then n -= 1
                Continue For
            End If

            ' A data row is added only when its first and last columns hold text.
            If InRow AndAlso dr.Item(0) <> vbNullString AndAlso dr.Item(Me._dataset.Tables(0).Columns.Count - 1) <> vbNullString Then _dataset.Tables(0).Rows.Add(dr)
            N2 = 0
        Next

    End Sub

    Private Sub ParseSingleLine()
        If Me._data.StartsWith(PrepareEntry(Me._CSVTextQualifier, Nothing)) = False Then
            Me.ParseData()
            Exit Sub
        End If

        Me.CheckDataset()
        Dim Arr() As String
        ' Splits on the separator alone. Qualifiers and line breaks stay inside the values, and
        ' everything lands in one row.
        Arr = Me._data.Split(Me._CSVseperator)

        Me._dataset.Tables(0).Clear()
        Dim n As Integer
        If Me.Header Then
            ' Each value becomes both a column name and its own cell, so "a,b" gives columns a and
            ' b with one row a, b. Repeated values throw DuplicateNameException.
            Me._dataset.Tables(0).Rows.Add()
            For n = 0 To Arr.Length - 1
                Me._dataset.Tables(0).Columns.Add(Arr(n))
                Me._dataset.Tables(0).Rows(0)(Arr(n)) = Arr(n)
            Next
        Else
            Me._dataset.Tables(0).Rows.Add()
            For n = 0 To Arr.Length - 1
                ' n is converted to text, so the columns are named 0, 1, 2 and so on.
                Me._dataset.Tables(0).Columns.Add(n)
                Me._dataset.Tables(0).Rows(0)(n) = Arr(n)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Saves the CSV Dataset to a file.
    ''' </summary>
    ''' <param name="file"></param>
    Public Sub SaveFile(file As String)
        Me.CheckDataset()
        WriteFileContents(file, Me.GetCsv)
    End Sub

    ''' <summary>
    ''' Transposes the DataTable Rows and Columns.
    ''' </summary>
    Public Shared Function Transpose(dtData As System.Data.DataTable) As DataTable
        Dim dtNew As DataTable
        Dim strValue As String
        Dim drNew As DataRow

        'Test to see if it's only one column, if so, return the first row in a table with the orignal column header
        If dtData.Columns.Count = 1 Then
            dtNew = New DataTable
            dtNew.Columns.Add(dtData.Columns(0).Caption)
            For Each dr As DataRow In dtData.Rows
                drNew = dtNew.NewRow
                drNew(0) = dr(0).ToString
                dtNew.Rows.Add(drNew)
            Next
            Return dtNew
        End If

        dtNew = New DataTable
        'add the expected nuber of columns
        For i As Integer = 0 To dtData.Rows.Count
            dtNew.Columns.Add("column" & i)
        Next

        Dim r As DataRow
        For c As Integer = 0 To dtData.Columns.Count - 1
            r = dtNew.NewRow
            r(0) = dtData.Columns(c).ColumnName.ToString
            For row As Integer = 1 To dtData.Rows.Count
                ' row - 1 because column 0 holds the names. ToString turns DBNull into an empty
                ' string.
                strValue = dtData.Rows(row - 1)(c).ToString
                r(row) = strValue
            Next
            dtNew.Rows.Add(r)
        Next

        Return dtNew
    End Function

    ''' <summary>
    ''' Transposes a CSV input.  
    ''' </summary>
    ''' <param name="CSV"></param>
    ''' <param name="hasHeader"></param>
    Public Shared Function Transpose(CSV As String, Optional hasHeader As Boolean = True) As String
        Dim d As New DataCSV()
        ' Always uses ',' and '"', whatever the caller set elsewhere.
        d.Load(CSV, DefaultSeparator, DefaultTextQualifier, hasHeader)
        ' The loaded table is reset and then filled with its transpose.
        Dim transposed As DataTable = Transpose(d.Dataset.Tables(0))
        d.Dataset.Tables(0).Reset()
        d.Dataset.Tables(0).Load(transposed.CreateDataReader)
        If Not CSV.Contains(vbCrLf) Then Return d.GetCSV(False, vbCrLf)
        Return d.CSV
    End Function

    ''' <summary>
    ''' Makes the data set with its one table where there is none yet.
    ''' </summary>
    Private Sub CheckDataset()
        If Me._dataset Is Nothing Then Me._dataset = New DataSet()
        If Me._dataset.Tables.Count = 0 Then Me._dataset.Tables.Add()
    End Sub

    ''' <summary>
    ''' One entry as it is written: inside the qualifier (doubled where it stands in the value),
    ''' or as it is where the qualifier is Chr(0).
    ''' </summary>
    Private Shared Function PrepareEntry(qualifier As Char, value As Object) As String
        Dim text As String = If(value Is Nothing OrElse TypeOf value Is DBNull, "", value.ToString())
        If qualifier = Chr(0) Then Return text
        Return qualifier & text.Replace(qualifier, qualifier & qualifier) & qualifier
    End Function

    Private Shared Sub remove_first(ByRef s As String)
        If s.Length > 0 Then s = s.Substring(1)
    End Sub

    Private Shared Sub remove_last(ByRef s As String)
        If s.Length > 0 Then s = s.Substring(0, s.Length - 1)
    End Sub

    Private Shared Sub WriteFileContents(file As String, contents As String)
        IO.File.WriteAllText(file, contents)
    End Sub

    Public Shared Function XMLToCSV(xml As String, Optional separator As String = "") As String
        Dim dsData As New DataSet
        Dim row As DataRow
        Dim field As DataColumn
        Dim bHeader As Boolean
        Dim sb As New Text.StringBuilder

        Dim settings As New System.Xml.XmlReaderSettings()
        settings.DtdProcessing = System.Xml.DtdProcessing.Ignore
        ' XmlReader.Create(String) treats xml as a file path or URI, not as XML text.
        ' DtdProcessing.Ignore skips a DTD instead of throwing.
        Using reader As System.Xml.XmlReader = System.Xml.XmlReader.Create(xml, settings)
            ' ReadXml infers the tables, and only the first is written. A document that yields no
            ' table makes Tables(0) throw.
            dsData.ReadXml(reader)
        End Using

        ' Set a flag to check when to put the headers in
        bHeader = False

        ' Because we don't know the name and number of categories
        ' We step though the rows in the dataset and the through the columns
        For Each row In dsData.Tables(0).Rows
            ' if this is the first time in we put the headers in
            If bHeader = False Then
                ' Step through the columns to get the column headers
                For Each field In dsData.Tables(0).Columns
                    ' The separator follows every field, the last one included: columns A and B
                    ' with "," give "A,B,". With the default empty separator the fields run
                    ' together.
                    sb.Append(field.ColumnName & separator)
                Next
                ' The header is written once, just before the first row, so a table with no rows
                ' returns an empty string.
                bHeader = True
                sb.Append(vbCrLf)
            End If
            ' This puts the data in the columns
            For Each field In dsData.Tables(0).Columns
                sb.Append(row(field.ColumnName).ToString & separator)
            Next
            sb.Append(vbCrLf)

        Next

        Return sb.ToString

    End Function

End Class
