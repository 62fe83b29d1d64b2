Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

#Region " DataSetFilter Class "

	''' <summary>Represents a Data Filter object for a Data Set.</summary>
	<Serializable(), XmlType(TypeName:="DataSetFilter"), XmlRoot("DataSetFilter")>
	Public Class DataSetFilter
		Inherits DataTableFilter

#Region " Members "

		''' <summary>The Table name used in the Data Filter.</summary>
		Private _TableName As String

		''' <summary>Flags to identify if the DataFilter should Exclude the Data Table from the Data Set.</summary>
		Private _ExcludeTable As Boolean

#End Region

#Region " Constructor "

		''' <summary>Creates a New Data Set Filter Class.</summary>
		Public Sub New()
			MyBase.New()
		End Sub

#End Region

#Region " Public Properties "

		''' <summary>Gets or Sets the Table name used in the Data Filter.</summary>
		<DisplayName("Table Name"), Category("Data Set"),
		 Description("The Name of the Data Table used to Filter the Data Source."),
		 TypeConverter(GetType(DataTablesList))>
		Public Property TableName() As String
			Get
				Return _TableName
			End Get
			Set(ByVal Value As String)
				_TableName = Value
			End Set
		End Property

		''' <summary>Gets or Sets the Data Filter Excludes the Data Table from the Data Set.</summary>
		<Category("Data Set"), DisplayName("Exclude Table"),
		 Description("The Data Filter Excludes the Data Table from the Data Set.")>
		Public Property ExcludeTable() As Boolean
			Get
				Return _ExcludeTable
			End Get
			Set(ByVal Value As Boolean)
				_ExcludeTable = Value
			End Set
		End Property

#End Region

#Region " Overrides Properties "

		''' <summary>Gets a Value indicating whether Data exists for the Data Set Filter Object.</summary>
		<XmlIgnore(), Browsable(False)>
		Public Overrides ReadOnly Property IsEmpty() As Boolean
			Get
				' ExcludeTable alone makes the filter non-empty, so a filter that only excludes a
				' table still counts as having a filter.
				Return (MyBase.IsEmpty AndAlso _TableName.IsNullOrEmpty() AndAlso Not _ExcludeTable)
			End Get
		End Property

#End Region

#Region " Overrides Methods "

		''' <summary>Clears the Data Set Filter.</summary>
		Public Overrides Sub Clear()
			MyBase.Clear()

			_TableName = String.Empty
			_ExcludeTable = False
		End Sub

		''' <summary>Creates and returns a string representation of the current Data Set Filter.</summary>
		Public Overrides Function ToString() As String
			Return String.Format("{0} [{1}]", "DataSet Filter", _TableName)
		End Function

#End Region

#Region " Public Methods "

#Region " HasFilter Method "

		''' <summary>Gets a Value indicating whether the Data Set DataFilter has a Data Filter.</summary>
		Public Function HasFilter() As Boolean
			Return Not IsEmpty
		End Function

#End Region

#Region " IsDifferent Method "

		''' <summary>Checks if the DataSetFilter values are Different from the compareDataFilter values.</summary>
		''' <param name="compareDataFilter">The DataSetFilter to compare the DataSetFilter values with.</param>
		''' <returns></returns>
		Public Function IsDifferent(ByVal compareDataFilter As DataSetFilter) As Boolean
			' compareDataFilter must not be Nothing. Two empty filters count as equal whatever
			' else they hold. TableName and ExcludeTable are not compared, so filters on different
			' tables with equal column settings are not different.
			If IsEmpty AndAlso compareDataFilter.IsEmpty Then Return False
			' AndAlso binds tighter than OrElse, so this is True when exactly one side is empty.
			If Not IsEmpty AndAlso compareDataFilter.IsEmpty OrElse IsEmpty AndAlso Not compareDataFilter.IsEmpty Then Return True

			' Return values
			Return (
			Me.ColumnName <> compareDataFilter.ColumnName OrElse
			Me.FilterColumnNumber <> compareDataFilter.FilterColumnNumber OrElse
			Me.OperatorType <> compareDataFilter.OperatorType OrElse
			Me.StringFilter <> compareDataFilter.StringFilter OrElse
			NullableValuesDifferent(Of Boolean)(Me.FilterCaseSensitive, compareDataFilter.FilterCaseSensitive) OrElse
			NullableValuesDifferent(Of Boolean)(Me.ExcludeFilterValues, compareDataFilter.ExcludeFilterValues) OrElse
			NullableValuesDifferent(Of SortMethod)(Me.OrderBy, compareDataFilter.OrderBy) OrElse
			Me.Condition <> compareDataFilter.Condition OrElse
			NullableValuesDifferent(Of Int32)(Me.Position, compareDataFilter.Position) OrElse
			NullableValuesDifferent(Of Boolean)(Me.IsChildFilter, compareDataFilter.IsChildFilter) OrElse
			NullableValuesDifferent(Of Boolean)(Me.EndChildGroup, compareDataFilter.EndChildGroup))
		End Function

#End Region

#Region " GetDataTable Method "

		''' <summary>Gets the filtered Data Table based on the Data Filtering Options.</summary>
		''' <param name="dataSet">Rowset containing a single Data Table to be filtered.</param>
		''' <returns>Filtered Data Table</returns>
		Public Overloads Function GetDataTable(ByVal dataSet As DataSet) As DataTable
			' Returns Nothing when the set has no table named TableName. Otherwise that table is
			' filtered with this instance's settings.
			If dataSet Is Nothing Then Throw New ArgumentNullException("dataTable")

			If dataSet.Tables.Contains(_TableName) Then
				Return GetDataTable(dataSet.Tables(_TableName))
			Else
				Return Nothing
			End If
		End Function

#End Region

#Region " GetDataTable Method "

		''' <summary>Gets the filtered Data Table based on the Data Filtering Options.</summary>
		''' <param name="dataTable">Rowset containing a single Data Table to be filtered.</param>
		''' <returns>Filtered Data Table</returns>
		Public Overloads Function GetDataTable(ByVal dataTable As DataTable) As DataTable
			If dataTable Is Nothing Then Throw New ArgumentNullException("dataTable")

			Return MyBase.GetDataTable(dataTable)
		End Function

#End Region

#Region " GetDataTable (Compatible Shared) Method "

		''' <summary>Gets the filtered Data Table based on the Data Filtering Options.</summary>
		''' <param name="dataTable">Rowset containing a single Data Table to be filtered.</param>
		''' <param name="rows">Array of Data Rows that contain the Data Filtering Row information.</param>
		''' <returns>Filtered Data Table</returns>
		Public Overloads Shared Function GetDataTable(ByVal dataTable As DataTable, ByVal rows() As DataRow) As DataTable
			If dataTable Is Nothing Then Throw New ArgumentNullException("dataTable")

			' The shared overloads only check the table here and leave the filtering to
			' DataTableFilter.
			Return DataTableFilter.GetDataTable(dataTable, rows)
		End Function

#End Region

#Region " GetDataTable (Shared) Method "

		''' <summary>Gets the filtered Data Table based on the Data Filtering Options.</summary>
		''' <param name="dataTable">Rowset containing a single Data Table to be filtered.</param>
		''' <param name="index">Zero Based index or position of the Filter Definition in the Filters.</param>
		''' <returns>Filtered Data Table</returns>
		Public Overloads Shared Function GetDataTable(ByVal dataTable As DataTable, ByVal index As Integer) As DataTable
			If dataTable Is Nothing Then Throw New ArgumentNullException("dataTable")

			Return DataTableFilter.GetDataTable(dataTable, index)
		End Function

#End Region

#Region " RemoveDataRelations (Compatible shared) Method "

		''' <summary>Removes all the Relationship definitions for a given Data Table in the Data Set.</summary>
		''' <param name="dataSet">DataSet containing a single Data Table to be filtered.</param>
		''' <param name="dataTable">Data Table to be filtered.</param>
		''' <returns>Filtered Data Table without data relationships.</returns>
		Public Shared Shadows Function RemoveDataRelations(ByVal dataSet As DataSet, ByVal dataTable As DataTable) As DataTable
			If dataTable Is Nothing Then Throw New ArgumentNullException("dataTable")

			' Shadows hides the base shared member of the same name when it is called through
			' DataSetFilter.
			Return DataTableFilter.RemoveDataRelations(dataTable)
		End Function

#End Region

#End Region
	End Class

#End Region

#Region " DataSetFilters Class "

	''' <summary>
	''' Entries are addressed by table name, and several may share a name until Clean runs.
	''' </summary>
	<Serializable()>
	Public Class DataSetFilters
		Inherits EngineCollectionBase(Of DataSetFilter)

#Region " Public Methods "

#Region " Contains Method "

		Public Shadows Function Contains(ByVal tableName As String) As Boolean
			' Null and empty names throw.
			If tableName.IsNullOrEmpty() Then Throw New ArgumentNullException("tableName")

			Return (From entry In Items Where entry.TableName = tableName Select entry).Count > 0
		End Function

#End Region

#End Region

#Region " Public Properties "

#Region " Item Property "

		Default Public Overloads Property Item(ByVal tableName As String) As DataSetFilter
			Get
				If tableName.IsNullOrEmpty() Then Throw New ArgumentNullException("tableName")

				Return (From entry In Items Where entry.TableName = tableName Select entry).FirstOrDefault()
			End Get
			Set(ByVal value As DataSetFilter)
				If tableName.IsNullOrEmpty() Then Throw New ArgumentNullException("tableName")

				' The key only locates the slot. The first entry with that name is replaced in
				' place, otherwise value is appended, keeping its own TableName.
				Dim index As Int32 = IndexOf((From entry In Items Where entry.TableName = tableName Select entry).FirstOrDefault())
				If index >= 0 Then
					Items(index) = value
				Else
					Add(value)
				End If
			End Set
		End Property

#End Region

#End Region

#Region " Constuctor "

		''' <summary>Creates a New DataSetFilters Collection object.</summary>
		Public Sub New()
			MyBase.New()
		End Sub

#End Region

#Region " Methods "

#Region " HasDuplicates Method "

		''' <summary>Checks for any Duplicates in the Collection</summary>
		''' <returns>Returns True if there are Duplicates in the Collection, else returns False.</returns>
		Public Overloads Function HasDuplicates() As Boolean
			' Entries whose name is Nothing share one group, so two unnamed entries count as
			' duplicates.
			Return (AsEnumerable.GroupBy(Function(entry) entry.TableName).Where(Function(grouping) grouping.Count > 1).Count() > 0)
		End Function

#End Region

#Region " Clean Method "

		''' <summary>Cleans (removes Duplicates) from the Collection.</summary>
		''' <returns>Returns the Number of Items that were removed from the Collection.</returns>
		Public Overloads Function Clean() As Int32
			If Not HasDuplicates() Then
				Return 0
			Else
				' Keeps the first entry for each name in collection order. Example: names A, A, B
				' remove one entry.
				Return Remove(AsEnumerable.GroupBy(Function(entry) entry.TableName).
							SelectMany(Function(grouping) grouping.Skip(1)).ToList())
			End If
		End Function

#End Region

#Region " GetDataSet Method "

		''' <summary>Filters the DataTable columns and return the DataTable Collection in a DataSet.</summary>
		''' <param name="dataSet">DataSet to process and filter.</param>
		''' <returns>Returns a new Data Set with the filtered Data Table Columns.</returns>
		Public Function GetDataSet(ByVal dataSet As DataSet) As DataSet
			If dataSet Is Nothing Then Throw New ArgumentNullException("dataSet")

			' The null check runs here, so the base method is never given Nothing.
			Return MyBase.GetDataSet(dataSet, True)
		End Function

#End Region

#End Region

	End Class

#End Region

End Namespace
