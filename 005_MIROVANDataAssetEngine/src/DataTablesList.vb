' Supplies a fixed drop-down of the table names in a DataSet, kept in shared state for every
' property that uses this converter. Load(DataSet) stores the set and builds the names in table
' order. Load(DataTable) wraps a copy of the table in a new DataSet, so DataSource then refers to
' that new set and not to the caller's objects. Clear empties the name list but keeps DataSource.
#Region " Imports "

Imports System
Imports System.ComponentModel
Imports System.Data

#End Region

''' <summary>
''' Data Tables List
''' </summary>
Public Class DataTablesList : Inherits StringConverter

#Region " Private Members "

    Private Shared _DataSource As DataSet = Nothing
    Private Shared _Data_Tables() As String = Nothing

#End Region

#Region " Public Properties "

    Public Shared ReadOnly Property DataSource() As DataSet
        Get
            Return _DataSource
        End Get
    End Property

    Public Shared ReadOnly Property DataTables() As String()
        Get
            Return _Data_Tables
        End Get
    End Property

#End Region

#Region " Public Methods "

    Public Shared Sub Clear()
        _Data_Tables = Nothing
    End Sub

    Public Shared Sub Load(ByVal [DataSource] As DataSet)

        ' Stored before the checks, so a Nothing or empty set still replaces the earlier
        ' DataSource.
        _DataSource = [DataSource]

        If ([DataSource] Is Nothing) Then
            _Data_Tables = Nothing
            Return
        End If

        ' An empty set gives Nothing, not a zero-length array.
        If ([DataSource].Tables.Count = 0) Then
            _Data_Tables = Nothing
            Return
        End If

        Dim MyDataTables() As String = Nothing
        ' Upper bound Count - 1 gives one slot per table; 3 tables fill indices 0 to 2.
        ReDim MyDataTables([DataSource].Tables.Count - 1)
        Dim MyCount As Integer = 0
        For Each Row As DataTable In [DataSource].Tables
            MyDataTables(MyCount) = Row.TableName
            MyCount += 1
        Next

        _Data_Tables = MyDataTables

    End Sub

    Public Shared Sub Load(ByVal [DataTable] As DataTable)

        ' Unlike Load(DataSet) with Nothing, this returns with the previous list and source
        ' unchanged.
        If ([DataTable] Is Nothing) Then
            Return
        End If

        Dim MyDataSet As New DataSet
        ' The table is copied because a DataTable that already belongs to a DataSet cannot be
        ' added to a second one.
        MyDataSet.Tables.Add([DataTable].Copy())

        Call Load(MyDataSet)

    End Sub

#End Region

#Region " Standard Values "

    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        ' The array goes to the grid as it stands, which is Nothing after Clear or after loading
        ' an empty set.
        Return New TypeConverter.StandardValuesCollection(DataTablesList._Data_Tables)
    End Function

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        Return True
    End Function

#End Region

End Class
