Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

#Region " DataTableDistinct Class "

	''' <summary>Represents a Distinct Data Settings object for a Data Table.</summary>
	<Serializable(), XmlType(TypeName:="DataTableDistinct"), XmlRoot("DataTableDistinct")>
	Public Class DataTableDistinct
		Inherits EngineClassBase

#Region " Enumerator "

		''' <summary>
		''' Flags can be combined: Function Or Columns is 3 and sets both. None must stay 0, because
		''' IsEmpty compares the type with 0.
		''' </summary>
		<Flags()>
		Public Enum DistinctTypes
			None = 0
			[Function] = 1
			Columns = 2
		End Enum

		''' <summary>
		''' Plain values, not flags, so each setting holds one function. XmlSerializer writes enum
		''' members by name, so renaming a member here or in DistinctTypes breaks stored settings.
		''' </summary>
		Public Enum DistinctFunctions
			None = 0
			Sum = 1
			Average = 2
			[Average_Non_Zero] = 3
			Count = 4
			Max = 5
			Min = 6
			First = 7
			Last = 8
			Exists = 9
			Unique = 10
			RMS = 11
			CSV = 12
			CSVD = 13
		End Enum

#End Region

#Region " Members "

		''' <summary>Gets or Sets the Enabled option for the Data Table Distinct</summary>
		Private _Enabled As Boolean

		''' <summary>Distinct Function for a Data Table</summary>
		Private _DistinctFunction As DistinctFunctions

		''' <summary>Data Column Name for the Data Table Distinct Function</summary>
		Private _ColumnName As String

		''' <summary>Distinct Types for a Data Table</summary>
		Private _DistinctType As DistinctTypes

		''' <summary>Distinct Columns for a Data Table</summary>
		Private _DistinctColumns As DataTableDistinctColumns

		''' <summary>Flags if to Distinct the Data Column in the Data Table</summary>
		Private _DistinctView As Boolean

#End Region

#Region " Constructor "

		''' <summary>Creates a new Distinct Data Settings object.</summary>
		Public Sub New()
			MyBase.New()
		End Sub

#End Region

#Region " Public Properties "

		''' <summary>Gets or Sets the Enabled option for the Distinct Data Table Settings (TRUE = Enabled, FALSE = Disabled).</summary>
		<DisplayName("Enabled"), Category("Data Distinct"), Description("Enables Distinct Data on the Data Table.")>
		Public Property Enabled() As Boolean
			Get
				Return _Enabled
			End Get
			Set(ByVal Value As Boolean)
				_Enabled = Value
			End Set
		End Property

		''' <summary>Gets or Sets the Distinct Data Table Types: None, All and Function.</summary>
		<DisplayName("Type"), Category("Data Distinct"), Description("The Distinct Type for the Data Table."),
		 RefreshProperties(RefreshProperties.All),
		 Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))>
		Public Property DistinctType() As DistinctTypes
			Get
				Return _DistinctType
			End Get
			Set(ByVal Value As DistinctTypes)
				_DistinctType = Value
			End Set
		End Property

		''' <summary>Gets or Sets the Distinct Function for the Distinct Data Table.</summary>
		<DisplayName("Function"), Category("Data Distinct"), Description("The Distinct Function for the Data Column on the Data Table.")>
		Public Property DistinctFunction() As DistinctFunctions
			Get
				Return _DistinctFunction
			End Get
			Set(ByVal Value As DistinctFunctions)
				_DistinctFunction = Value
			End Set
		End Property

		''' <summary>Gets or Sets the Data Column Name on the Distinct Data Table used for the Distinct Function.</summary>
		<DisplayName("Column Name"), Category("Data Distinct"), Description("The Data Column Name for the Distinct Function on the Data Table."),
		 TypeConverter(GetType(DataTableColumnsList))>
		Public Property ColumnName() As String
			Get
				Return _ColumnName
			End Get
			Set(ByVal Value As String)
				_ColumnName = Value
			End Set
		End Property

		''' <summary>Gets or Sets the Flag for viewing the Distinct Data Columns on the Data Table.</summary>
		<DisplayName("Distinct View"), Category("Data Distinct"), Description("The Data Columns Distinct View on the Data Table.")>
		Public Property DistinctView() As Boolean
			Get
				Return _DistinctView
			End Get
			Set(ByVal Value As Boolean)
				_DistinctView = Value
			End Set
		End Property

		''' <summary>Gets or Sets the Distinct Data Columns for the Distinct Data Table.</summary>
		<DisplayName("Columns"), Category("Data Distinct"), Description("The Distinct Data Columns for the Data Table."),
		 Title("Distinct Data Columns"), MIROVAN.UtilityLibrary.Size(700, 600)>
		Public Property DistinctColumns() As DataTableDistinctColumns
			Get
				Return _DistinctColumns
			End Get
			Set(ByVal Value As DataTableDistinctColumns)
				_DistinctColumns = Value
			End Set
		End Property

#End Region

#Region " Overrides Properties "

		''' <summary>Gets a Value indicating whether Distinct Data exists for the Data Table Distinct.</summary>
		<XmlIgnore(), Browsable(False)>
		Public Overridable ReadOnly Property IsEmpty() As Boolean
			Get
				' Empty only when the setting is disabled and has no type. An enabled setting with
				' no type is not empty. DistinctFunction, ColumnName and DistinctColumns play no
				' part.
				Return (Not _Enabled AndAlso _DistinctType = DistinctTypes.None)
			End Get
		End Property

		''' <summary>Gets an Indicator if the DataTable Distinct Columns are Renamed. (TRUE = Renamed / FALSE = Not Renamed).</summary>
		<XmlIgnore(), Browsable(False)>
		Public ReadOnly Property HasRename() As Boolean
			Get
				' True when the Columns flag is off, or when it is on and at least one column has
				' RenameColumn set. Example: Function alone gives True; Columns with no renamed
				' column gives False.
				Return (Not _DistinctType.HasFlag(DistinctTypes.Columns) OrElse
					(_DistinctType.HasFlag(DistinctTypes.Columns) AndAlso
					 _DistinctColumns IsNot Nothing AndAlso
					 Not _DistinctColumns.IsEmpty AndAlso
					 _DistinctColumns.Exists(Function(col) col.RenameColumn)))
			End Get
		End Property

#End Region

#Region " Overrides Methods "

		''' <summary>Clears the DistinctData Settings</summary>
		Public Overridable Sub Clear()
			' DistinctFunction, ColumnName and DistinctView keep their values.
			_DistinctType = DistinctTypes.None
			_Enabled = False

			' The column collection is emptied in place, so any other holder of the same instance
			' sees it empty. A Nothing collection stays Nothing.
			If _DistinctColumns IsNot Nothing AndAlso Not _DistinctColumns.IsEmpty Then
				_DistinctColumns.Clear()
			End If
		End Sub

#End Region

#Region " Public Methods "

#Region " GetDataTable Method "

		''' <summary>Gets the Distinct Data Table based on the specified Distinct Data Settings.</summary>
		''' <param name="dataSet">The DataSet containing a single Data Table to be used in the Distinct DataTable.</param>
		''' <param name="tableName">The Data Table to be used in the Distinct Data Table.</param>
		Public Function GetDataTable(ByVal dataSet As DataSet, ByVal tableName As String) As DataTable
			If dataSet Is Nothing Then Throw New ArgumentNullException("dataSet")

			' Returns Nothing when no table has the name. SingleOrDefault throws
			' InvalidOperationException when more than one matches, which a DataSet allows for
			' tables that differ by namespace.
			Return (From item In dataSet.Tables.OfType(Of DataTable)() Where Not item.IsNull AndAlso item.TableName = tableName Select item).SingleOrDefault()
		End Function

#End Region

#Region " CopyDataTable (Private/Protected) Method "

		Public Function CopyDataTable(ByVal dataSet As DataSet, ByVal dataTable As DataTable, ByVal rows() As DataRow) As DataTable
			If dataSet Is Nothing Then Throw New ArgumentNullException("dataSet")
			If dataTable Is Nothing Then Throw New ArgumentNullException("dataTable")
		End Function

#End Region

#Region " GetDataTable Method "

		''' <summary>Gets the Distinct Data Table based on the specified Distinct Settings.</summary>
		''' <param name="dataSet">The DataSet containing a single Data Table to be used in the Distinct DataTable.</param>
		''' <param name="dataTable">The Data Table to be used in the Distinct Data Table.</param>
		''' <param name="rows">An Array of Data Rows to be used for the Data Column(s) in the Distinct Data Table.</param>
		''' <returns>Returns the Distinct Data Table.</returns>
		Public Function GetDataTable(ByVal dataSet As DataSet, ByVal dataTable As DataTable, ByVal rows() As DataRow) As DataTable
			If dataSet Is Nothing Then Throw New ArgumentNullException("dataSet")
			If dataTable Is Nothing Then Throw New ArgumentNullException("dataTable")

			' Check for no Group By Columns
			If Not _Enabled OrElse (_DistinctType = DistinctTypes.None OrElse
				_DistinctType.HasFlag(DistinctTypes.Function) AndAlso _DistinctFunction = DistinctFunctions.None OrElse
				_DistinctType.HasFlag(DistinctTypes.Columns) AndAlso (_DistinctColumns Is Nothing OrElse _DistinctColumns.IsEmpty)) Then
				Return dataTable
			End If
		End Function

#End Region

#End Region

	End Class

#End Region

#Region " DataTableDistinctColumn Class "

	''' <summary>Represents a Distinct Data Field Settings object for a Data Table.</summary>
	<Serializable(), XmlType(TypeName:="DataTableDistinctColumn"), XmlRoot("DataTableDistinctColumn")>
	Public Class DataTableDistinctColumn
		Inherits BaseDataFormat

#Region " Members "

		''' <summary>Gets or Sets the Enabled option for the Data Table Distinct Column.</summary>
		Private _Enabled As Boolean

		''' <summary>The Distinct Data Column Name for the Distinct Data Table.</summary>
		Private _Name As String

		''' <summary>The Distinct Data Table Column Distinct Function.</summary>
		Private _DistinctFunction As DataTableDistinct.DistinctFunctions

		''' <summary>Gets or Sets the Flag if the Distinct Data Column is Renamed. (TRUE = Renamed/FALSE = Not Renamed).</summary>
		Private _RenameColumn As Boolean

		''' <summary>The Renamed Data Column Name for the Distinct Data Table Column Function.</summary>
		Private _ColumnRename As String

#End Region

#Region " Constuctor "

		''' <summary>Creates a new Distinct Data Sort Field Settings object.</summary>
		Public Sub New()
			MyBase.New()
		End Sub

#End Region

#Region " Public Properties "

		''' <summary>Gets or Sets the Enabled option for the Distinct Data Table Column settings (TRUE = Enabled, FALSE = Disabled).</summary>
		<DisplayName("Enabled"), Category("Data Column"),
		 Description("Enables the Distinct Data Column for the Distinct Data Table.")>
		Public Property Enabled() As Boolean
			Get
				Return _Enabled
			End Get
			Set(ByVal Value As Boolean)
				_Enabled = Value
			End Set
		End Property

		''' <summary>Gets or Sets the Distinct Data Column name for the Distinct Data Table.</summary>
		<DisplayName("Column Name"), Category("Distinct Data"),
		 Description("The Data Column Name for the Distinct Data Table."),
		 TypeConverter(GetType(DataTableColumnsList))>
		Public Property Name() As String
			Get
				Return _Name
			End Get
			Set(ByVal Value As String)
				_Name = Value
			End Set
		End Property

		''' <summary>Gets or Sets the Distinct Data Column Function for the Data Table Column.</summary>
		<DisplayName("Distinct Function"), Category("Distinct Data"),
		 Description("The Data Table Column Distinct Function.")>
		Public Property DistinctFunction() As DataTableDistinct.DistinctFunctions
			Get
				Return _DistinctFunction
			End Get
			Set(ByVal Value As DataTableDistinct.DistinctFunctions)
				_DistinctFunction = Value
			End Set
		End Property

		''' <summary>Gets or Sets the Flag for Renaming the Data Column for the Distinct Data Table Column (TRUE = Renamed, FALSE = Not Renamed).</summary>
		<DisplayName("Rename Column"), Category("Data Column"),
		 Description("The option to Rename the Distinct Data Table Column.")>
		Public Property RenameColumn() As Boolean
			Get
				Return _RenameColumn
			End Get
			Set(ByVal Value As Boolean)
				' HasRename on DataTableDistinct reads this flag, not whether ColumnRename has
				' text.
				_RenameColumn = Value
			End Set
		End Property

		''' <summary>Gets or Sets the Renamed Data Column for the Distinct Data Table Column.</summary>
		<DisplayName("Column Rename"), Category("Data Column"),
		 Description("The Renamed Distinct Data Table Column Name.")>
		Public Property ColumnRename() As String
			Get
				Return _ColumnRename
			End Get
			Set(ByVal Value As String)
				_ColumnRename = Value
			End Set
		End Property

#End Region

	End Class

#End Region

End Namespace
