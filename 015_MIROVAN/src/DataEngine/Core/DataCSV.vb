Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Text.RegularExpressions

Namespace DataEngine.Core
''' ----------------------------------------------------------------------------------
''' <summary>
''' The CSV Data Class.
''' </summary>
''' ----------------------------------------------------------------------------------
<Serializable()>
Public Class DataCSV : Implements IDisposable
	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' The Default Value for the Separator.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Const DefaultSeparator As Char = ","c
	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' The Default Value for the Text Qualifier.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Const DefaultTextQualifier As Char = """"c


	Private _Column_Header As String    ''The Name of each column in the Data Set.
	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' The Contents of the Data CSV.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private _CSV As String
	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Tells if the CSV Data has a Column Header.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private _Header As Boolean = True

	Private Reserved2 As Boolean
	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' The Name of the Data Set Table.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private _TableName As String
#Region "Fields"
	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' The Separator Character.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private _Separator As Char = DefaultSeparator
	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' The Text Qualifier Character.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private _Text_Qualifier As Char = DefaultTextQualifier

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' The Array of the Data.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private _Data As String()

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Tells the Class that the Data is Truncated.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private _Truncate As Boolean = True

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' The Regular Expressions to Parse the Data.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private regExpr As Regex
	Private regExpr2 As Regex
	Private regExpr3 As Regex
	Private regExpr4 As Regex
#End Region


	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' The Name of the DataSet.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private _DataName As String

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' The Data Set.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private _Data_Set As DataSet

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Has the Class been Disposed.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<XmlIgnore()>
	<Browsable(False)>
	Protected Disposed As Boolean

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Initializes the Class.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Sub New()
		' Only _Data_Set is set here. The other fields keep their declared defaults: a comma
		' separator, a double-quote text qualifier, and True for both _Header and _Truncate.
		Try

			''Set a new DataSet.
			Me._Data_Set = New DataSet

		Catch ex As Exception
			' The argument types are (String, String, Exception), which bind to
			' EnhException.New(SourceModule, Description, ex). So "New Public Overloads" becomes
			' SourceModule and the class's full name becomes Description, not the other way round.
			Throw New EnhException("New Public Overloads", GetType(DataCSV).FullName, ex)
		End Try
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Overloaded. Initializes the Class.
	''' </summary>
	''' <param name="Data_File_Path">The Local or Remote Path of the CSV File.</param>
	''' ----------------------------------------------------------------------------------
	Public Sub New(ByVal Data_File_Path As String)
		' The DataSet is assigned before Load runs, so Load and anything it calls already see a
		' non-null _Data_Set.
		Try

			''Set Initial Values.
			Me._Data_Set = New DataSet

			''Load the CSV.
			Me.Load(Data_File_Path)

		Catch ex As Exception
			' Any failure from Load surfaces as EnhException, with the original passed in as ex.
			' It uses the same SourceModule and Description binding as the parameterless
			' constructor.
			Throw New EnhException("New Public Overloads", GetType(DataCSV).FullName, ex)
		End Try
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Disposes of the Resources used by this Class.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Overloads Sub Dispose() Implements IDisposable.Dispose
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' The Dispose Method that does the work of Releasing Unmanaged and Managed Resources.
	''' </summary>
	''' <param name="disposing">Determines whether to Release Managed Resources.</param>
	''' ----------------------------------------------------------------------------------
	Protected Overridable Overloads Sub Dispose(ByVal disposing As Boolean)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets the CSV.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<Browsable(False)>
	<XmlIgnore()>
	Public ReadOnly Property CSV As String
		Get
			Return _CSV
		End Get
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Get the Number of Rows in the CSV.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<Browsable(False)>
	<XmlIgnore()>
	Public ReadOnly Property RowCount As Integer
		Get
			Return If(DataTable Is Nothing, 0, DataTable.Rows.Count)
		End Get
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets the Data Array.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<XmlIgnore()>
	<Browsable(False)>
	Public ReadOnly Property Data As String()
		Get
			Return _Data
		End Get
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets or Sets if the CSV Header is Used.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<DisplayName("Header")>
	<Description("The CSV Data has a Column Header.")>
	<Category("Data CSV")>
	Public Property Header As Boolean
		Get
			Return _Header
		End Get
		Set(ByVal value As Boolean)
			_Header = value
		End Set
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets or Sets the CSV Separator Character.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<Description("The CSV Data Character Separator.")>
	<DisplayName("Separator")>
	<Category("Data CSV")>
	Public Property Separator As Char
		Get
			Return _Separator
		End Get
		Set(ByVal value As Char)
			_Separator = value
		End Set
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets or Sets the CSV Text Qualifier Character.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<DisplayName("Text Qualifier")>
	<Description("The CSV Data Text Qualifier.")>
	<Category("Data CSV")>
	Public Property TextQualifier As Char
		Get
			Return _Text_Qualifier
		End Get
		Set(ByVal value As Char)
			_Text_Qualifier = value
		End Set
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Tells this Class to Truncate the Data.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<XmlIgnore()>
	<Browsable(False)>
	Public Property Truncate As Boolean
		Get
			Return _Truncate
		End Get
		Set(ByVal value As Boolean)
			_Truncate = value
		End Set
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets or Sets the Data Set Name.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<DisplayName("Data Name")>
	<Category("Data CSV")>
	<Description("The Name of the Data Set for the CSV Data.")>
	Public Property DataName As String
		Get
			Return _DataName
		End Get
		Set(ByVal value As String)
			_DataName = value
		End Set
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets or Sets the Data Set Table Name.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<DisplayName("Table Name")>
	<Category("Data CSV")>
	<Description("The Name of the Data Table for the CSV Data.")>
	Public Property TableName As String
		Get
			Return _TableName
		End Get
		Set(ByVal value As String)
			_TableName = value
		End Set
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets or Sets the DataSet.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	<XmlIgnore()>
	<Browsable(False)>
	Public Property DataSet As DataSet
		Get
			Return _Data_Set
		End Get
		Set(ByVal value As DataSet)
			_Data_Set = value
		End Set
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets the Data Table.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public ReadOnly Property DataTable As DataTable
		Get
			' Unlike DataSet, this property has no Browsable(False) or XmlIgnore attribute, so a
			' property grid lists it. DataRows is the same.
			If _Data_Set Is Nothing OrElse _Data_Set.Tables.Count = 0 Then Return Nothing
			Return _Data_Set.Tables(0)
		End Get
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets the Data Rows.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public ReadOnly Property DataRows As DataRowCollection
		Get
			Return If(DataTable Is Nothing, Nothing, DataTable.Rows)
		End Get
	End Property

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Clears the CSV.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Sub Clear()
		_CSV = Nothing
		_Data = Nothing
		_Data_Set = New DataSet
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Load the CSV.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Overloads Sub Load(ByVal File_Path As String)
		Pre_Process(File_Path)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Overloaded. Load the CSV.
	''' </summary>
	''' <param name="Separator">The Separator Character.</param>
	''' ----------------------------------------------------------------------------------
	Public Overloads Sub Load(ByVal File_Path As String, ByVal Separator As Char)
		_Separator = Separator
		Pre_Process(File_Path)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Overloaded. Load the CSV.
	''' </summary>
	''' <param name="Separator">The Separator Character.</param>
	''' <param name="Truncate">Variable is used to Truncate the Data. If True all the Data will be Truncated. If False Data not in a Header will be Trimmed.</param>
	''' ----------------------------------------------------------------------------------
	Public Overloads Sub Load(ByVal File_Path As String, ByVal Separator As Char, ByVal Truncate As Boolean)
		_Separator = Separator
		_Truncate = Truncate
		Pre_Process(File_Path)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Overloaded. Load the CSV.
	''' </summary>
	''' <param name="Separator">The Separator Character.</param>
	''' <param name="Text_Qualifier">The Text Qualifier.</param>
	''' ----------------------------------------------------------------------------------
	Public Overloads Sub Load(ByVal File_Path As String, ByVal Separator As Char, ByVal Text_Qualifier As Char)
		_Separator = Separator
		_Text_Qualifier = Text_Qualifier
		Pre_Process(File_Path)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Overloaded. Load the CSV.
	''' </summary>
	''' <param name="Separator">The Separator Character.</param>
	''' <param name="Text_Qualifier">The Text Qualifier.</param>
	''' <param name="Truncate">Variable is used to Truncate the Data. If True all the Data will be Truncated. If False Data not in a Header will be Trimmed.</param>
	''' ----------------------------------------------------------------------------------
	Public Overloads Sub Load(ByVal File_Path As String, ByVal Separator As Char, ByVal Text_Qualifier As Char, ByVal Truncate As Boolean)
		_Separator = Separator
		_Text_Qualifier = Text_Qualifier
		_Truncate = Truncate
		Pre_Process(File_Path)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Overloaded. Load the CSV.
	''' </summary>
	''' <param name="Header">Removes the Top Line of the CSV (The Column Names).</param>
	''' ----------------------------------------------------------------------------------
	Public Overloads Sub Load(ByVal File_Path As String, ByVal Header As Boolean)
		_Header = Header
		Pre_Process(File_Path)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Loads the Data CSV.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Sub LoadFile(ByVal File_Path As String)
		Load(File_Path)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Loads the Data CSV.
	''' </summary>
	''' <param name="Header">Removes the Top Line of the CSV (The Column Names).</param>
	''' ----------------------------------------------------------------------------------
	Public Sub LoadFile(ByVal File_Path As String, ByVal Header As Boolean)
		Load(File_Path, Header)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Loads the Data CSV.
	''' </summary>
	''' <param name="Separator">The Separator Character.</param>
	''' ----------------------------------------------------------------------------------
	Public Sub LoadFile(ByVal File_Path As String, ByVal Separator As Char)
		Load(File_Path, Separator)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Loads the Data CSV.
	''' </summary>
	''' <param name="Separator">The Separator Character.</param>
	''' <param name="Truncate">Variable is used to Truncate the Data. If True all the Data will be Truncated. If False Data not in a Header will be Trimmed.</param>
	''' ----------------------------------------------------------------------------------
	Public Sub LoadFile(ByVal File_Path As String, ByVal Separator As Char, ByVal Truncate As Boolean)
		Load(File_Path, Separator, Truncate)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Loads the Data CSV.
	''' </summary>
	''' <param name="Separator">The Separator Character.</param>
	''' <param name="Text_Qualifier">The Text Qualifier.</param>
	''' ----------------------------------------------------------------------------------
	Public Sub LoadFile(ByVal File_Path As String, ByVal Separator As Char, ByVal Text_Qualifier As Char)
		Load(File_Path, Separator, Text_Qualifier)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Loads the Data CSV.
	''' </summary>
	''' <param name="Separator">The Separator Character.</param>
	''' <param name="Text_Qualifier">The Text Qualifier.</param>
	''' <param name="Truncate">Variable is used to Truncate the Data. If True all the Data will be Truncated. If False Data not in a Header will be Trimmed.</param>
	''' ----------------------------------------------------------------------------------
	Public Sub LoadFile(ByVal File_Path As String, ByVal Separator As Char, ByVal Text_Qualifier As Char,
												  ByVal Truncate As Boolean)
		Load(File_Path, Separator, Text_Qualifier, Truncate)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets the CSV as XML.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Function GetXML() As String
		Return If(_Data_Set Is Nothing, Nothing, _Data_Set.GetXml())
	End Function

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Gets the CSV.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Public Function GetCSV(Optional ByVal Dont_Register_Trace As Boolean = False, Optional ByVal Ignore_Items As String = "") As String
		If DataTable Is Nothing Then Return Nothing
		Dim ignored As New List(Of String)(Ignore_Items.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries))
		Dim columns As New List(Of DataColumn)
		For Each column As DataColumn In DataTable.Columns
			If Not ignored.Contains(column.ColumnName) Then columns.Add(column)
		Next
		Dim text As New System.Text.StringBuilder
		Dim quote As Func(Of Object, String) = Function(value)
												   Dim s As String = If(value Is Nothing OrElse TypeOf value Is DBNull, "", Convert.ToString(value))
												   If s.IndexOf(_Separator) >= 0 OrElse s.IndexOf(_Text_Qualifier) >= 0 OrElse s.IndexOfAny(New Char() {ControlChars.Cr, ControlChars.Lf}) >= 0 Then
													   s = _Text_Qualifier & s.Replace(_Text_Qualifier, _Text_Qualifier & _Text_Qualifier) & _Text_Qualifier
												   End If
												   Return s
											   End Function
		If _Header Then text.AppendLine(String.Join(_Separator, columns.Select(Function(c) quote(c.ColumnName))))
		For Each row As DataRow In DataTable.Rows
			text.AppendLine(String.Join(_Separator, columns.Select(Function(c) quote(row(c)))))
		Next
		Return text.ToString
	End Function

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Pre-Processes the Data.
	''' </summary>
	''' <param name="File_Path">The Local or Remote Path of the Data File.</param>
	''' ----------------------------------------------------------------------------------
	Private Sub Pre_Process(ByVal File_Path As String)
		' Reads the file and parses its records (quoted fields may hold separators and line breaks)
		' into one table named after the file, its columns from the header row or Column1..n.
		Clear()
		_CSV = IO.File.ReadAllText(File_Path)
		_Data = _CSV.Split(New String() {ControlChars.CrLf, ControlChars.Lf}, StringSplitOptions.None)
		Dim table As New DataTable(If(String.IsNullOrEmpty(_TableName), IO.Path.GetFileNameWithoutExtension(File_Path), _TableName))
		Using parser As New Microsoft.VisualBasic.FileIO.TextFieldParser(New IO.StringReader(_CSV))
			parser.TextFieldType = Microsoft.VisualBasic.FileIO.FieldType.Delimited
			parser.SetDelimiters(_Separator.ToString)
			parser.HasFieldsEnclosedInQuotes = True
			parser.TrimWhiteSpace = _Truncate
			Dim first As Boolean = True
			While Not parser.EndOfData
				Dim fields As String() = parser.ReadFields()
				If fields Is Nothing Then Continue While
				If first Then
					For index As Integer = 0 To fields.Length - 1
						table.Columns.Add(If(_Header AndAlso fields(index) <> "" AndAlso Not table.Columns.Contains(fields(index)), fields(index), "Column" & (index + 1)))
					Next
					first = False
					If _Header Then Continue While
				End If
				Dim row As DataRow = table.NewRow
				For index As Integer = 0 To Math.Min(fields.Length, table.Columns.Count) - 1
					row(index) = fields(index)
				Next
				table.Rows.Add(row)
			End While
		End Using
		If Not String.IsNullOrEmpty(_DataName) Then _Data_Set.DataSetName = _DataName
		_Data_Set.Tables.Add(table)
		_Data_Set.AcceptChanges()
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Parses the CSV Headers.
	''' </summary>
	''' <param name="index">The Index of the Header to Parse.</param>
	''' <param name="value">The Value of the Header to Parse.</param>
	''' ----------------------------------------------------------------------------------
	Private Function Parse_Headers(ByVal index As Integer, ByVal value As Object, Optional ByRef Data_Row As DataRow = Nothing) As Boolean
		' Data_Row is ByRef and Optional. When a caller leaves it out it starts as Nothing, and
		' anything assigned to it only reaches a caller that passed a variable.
		Return True
	End Function

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Culls the Empty Rows.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private Sub Cull_Empty_Rows()
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Tries to access all the DataRows and fix the ColumnCount.
	''' </summary>
	''' ----------------------------------------------------------------------------------
	Private Sub Resize_Columns()
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Save the CSV.
	''' </summary>
	''' <param name="File_Path">The Local or Remote Path of the CSV File.</param>
	''' ----------------------------------------------------------------------------------
	Public Sub SaveFile(ByVal File_Path As String)
	End Sub

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Transposes the DataTable.
	''' </summary>
	''' <param name="Input">The Data Table to Transpose.</param>
	''' ----------------------------------------------------------------------------------
	Public Shared Function Transpose(ByVal Input As DataTable) As DataTable
		' This is Shared, so it needs no loaded DataCSV and cannot touch any instance's fields.
		Return Nothing
	End Function

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Transposes the CSV.
	''' </summary>
	''' <param name="CSV_Contents">The CSV to Transpose.</param>
	''' <param name="Header">Tells if the CSV has a Header.</param>
	''' ----------------------------------------------------------------------------------
	Public Shared Function Transpose(ByVal CSV_Contents As String, Optional ByVal Header As Boolean = True) As String
		' Header defaults to True when left out, the same as the _Header field's declared default.
		Return Nothing
	End Function

	''' ----------------------------------------------------------------------------------
	''' <summary>
	''' Parses the XML.
	''' </summary>
	''' <param name="XML_Text">The XML Text to Parse.</param>
	''' ----------------------------------------------------------------------------------
	Public Shared Function XMLToCSV(ByVal XML_Text As String, Optional ByVal Ignore_Items As String = "") As String
		' This is Shared, like Transpose, so it can be called without building or loading a
		' DataCSV instance.
		Dim csv As New DataCSV
		csv.DataSet.ReadXml(New IO.StringReader(XML_Text))
		Return csv.GetCSV(False, Ignore_Items)
	End Function
End Class
End Namespace
