Imports System.ComponentModel
Imports System.Xml.Serialization
Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

#Region " DataSetDistinct Class "

	''' <summary>
	''' Distinct settings for one table of a data set, chosen by TableName.
	''' </summary>
	<Serializable(), XmlRoot("DataSetDistinct"), XmlType(TypeName:="DataSetDistinct")>
	Public Class DataSetDistinct
		Inherits DataTableDistinct

#Region " Members "

		''' <summary>The Data Table Name value for the Data Set Data Table</summary>
		Private _TableName As String

#End Region

#Region " Constructor "

		Public Sub New()
			MyBase.New()
		End Sub

#End Region

#Region " Public Properties "

		''' <summary>Gets or Sets the Data Table Name value for the Data Set Data Table</summary>
		<DisplayName("Table Name"), Category("Data Set"),
		 Description("The Name of the Data Table used in the Data Set for the Data Distinct."),
		 TypeConverter(GetType(DataTablesList))>
		Public Property TableName() As String
			Get
				Return _TableName
			End Get
			Set(ByVal Value As String)
				_TableName = Value
			End Set
		End Property

#End Region

#Region " Overrides Properties "

		''' <summary>Gets a Value indicating whether Data exists for the DataSet DataTableDistinct object.</summary>
		<XmlIgnore(), Browsable(False)>
		Public Overrides ReadOnly Property IsEmpty() As Boolean
			Get
				' Empty only when the base settings are empty and no table name is set; a name
				' alone makes the entry non-empty.
				Return (MyBase.IsEmpty AndAlso _TableName.IsNullOrEmpty())
			End Get
		End Property

#End Region

#Region " Overrides Methods "

		''' <summary>Clears the DistinctDataSet Settings</summary>
		Public Overrides Sub Clear()
			MyBase.Clear()

			_TableName = String.Empty
		End Sub

		''' <summary>Creates and returns a string representation of the current DisctinctDataSet Settings</summary>
		Public Overrides Function ToString() As String
			Return String.Format("{0} [{1}]", "DataSet Distinct", _TableName)
		End Function

#End Region

	End Class

#End Region

#Region " DataSetDistincts Class "

	''' <summary>
	''' Entries are addressed by table name, but names are not kept unique; see HasDuplicates and
	''' Clean.
	''' </summary>
	<Serializable()>
	Public Class DataSetDistincts
		Inherits EngineCollectionBase(Of DataSetDistinct)

#Region " Public Methods "

#Region " Contains Method "

		Public Shadows Function Contains(ByVal tableName As String) As Boolean
			' Null and empty names throw, so unnamed entries cannot be found through this member.
			If tableName.IsNullOrEmpty() Then Throw New ArgumentNullException("tableName")

			Return (From entry In Items Where entry.TableName = tableName Select entry).Count > 0
		End Function

#End Region

#End Region

#Region " Public Properties "

#Region " Item Property "

		Default Public Overloads Property Item(ByVal tableName As String) As DataSetDistinct
			Get
				If tableName.IsNullOrEmpty() Then Throw New ArgumentNullException("tableName")

				Return (From entry In Items Where entry.TableName = tableName Select entry).FirstOrDefault()
			End Get
			Set(ByVal value As DataSetDistinct)
				If tableName.IsNullOrEmpty() Then Throw New ArgumentNullException("tableName")

				' The key only locates the slot. The first entry with that name is replaced in
				' place, otherwise value is appended. value.TableName is stored as given.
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

		''' <summary>Creates a New DataSetDistincts Collection object</summary>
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
				' Keeps the first entry for each name in collection order and removes the rest.
				' Example: names A, B, A, A remove two entries.
				Return Remove(AsEnumerable.GroupBy(Function(entry) entry.TableName).
							SelectMany(Function(grouping) grouping.Skip(1)).ToList())
			End If
		End Function

#End Region

#End Region

	End Class

#End Region

End Namespace
