' Supplies a fixed drop-down list of column names for a property grid, taken from a DataTable kept
' in shared state. Load copies the table's column names into a shared array and records the
' table's name. GetStandardValues hands that array to the grid, and the exclusive flag limits the
' grid to those names. The state is shared by every property that uses this converter, so Load
' must run before the drop-down opens.
#Region " Imports "

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Xml.Serialization

Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataEnginePro.Components

#End Region

''' <summary>
''' Data Table Columns List.
''' </summary>
Public Class DataTableColumnsList : Inherits StringConverter

#Region " Private Members "

    ''' <summary>
    ''' Shared fields: the last Load sets them for every grid and object that uses this converter at
    ''' once.
    ''' </summary>
    Private Shared _Data_Array() As String = Nothing
    Private Shared _Data_Table As DataTable = Nothing
    Private Shared _Table_Name As String = Nothing

#End Region

#Region " Public Properties "

    Public Shared Property DataTable() As DataTable
        Get
            Return _Data_Table
        End Get
        Set(value As DataTable)
            _Data_Table = value
        End Set
    End Property

    Public Shared Property TableName() As String
        Get
            Return _Table_Name
        End Get
        Set(value As String)
            _Table_Name = value
        End Set
    End Property

    <XmlIgnore()> Public Shared ReadOnly Property DataColumns() As String()
        Get
            Return _Data_Array
        End Get
    End Property

#End Region

#Region " Public Methods "

    ''' <summary>
    ''' _Data_Table is left in place, so a later parameterless Load rebuilds the same list.
    ''' </summary>
    Public Shared Sub Clear()
        _Data_Array = Nothing
        _Table_Name = Nothing
    End Sub

    Public Shared Sub Load()

        ' With no table set, the previous array and name stay as they were.
        If (_Data_Table Is Nothing) Then Return

        Dim DataColumnList As List(Of String) = New List(Of String)
        For Each Item As DataColumn In _Data_Table.Columns
            DataColumnList.Add(Item.ColumnName)
        Next

        ' Names follow the table's column order, for example columns ID, Name give {"ID", "Name"}.
        _Data_Array = DataColumnList.ToArray()
        _Table_Name = _Data_Table.TableName

    End Sub

    Public Shared Sub Load(ByVal DataTable As DataTable)

        _Data_Table = DataTable

        Call Load()

    End Sub

#End Region

#Region " Standard Values "

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        ' The array is passed as it stands, which is Nothing before any Load or after Clear.
        Return New TypeConverter.StandardValuesCollection(DataTableColumnsList._Data_Array)
    End Function

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

#End Region

End Class
