Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Xml.Serialization
Imports MIROVAN.DataEngine.Core


''' <summary>
''' Represents a data command snapshot which is happening within a datasource that a data command is executed on. 
''' </summary>
<LicenseProvider(GetType(LicenseHelper))>
<Serializable()>
Public Class DataCommandSnapshot
    Inherits DataSnapshot

    ''' <summary>
    ''' Runs once, before first use of the type. If the licence check throws, callers get a
    ''' TypeInitializationException and the class stays unusable for the rest of the AppDomain.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataCommandSnapshot))
    End Sub

    ''' <summary>
    ''' Public parameterless constructor so serializers and designers can create instances.
    ''' </summary>
    Public Sub New()
    End Sub

#Region "Data Model"
    ''' <summary>
    ''' ReadOnly only locks the value in a PropertyGrid; code can still set it.
    ''' </summary>
    <[ReadOnly](True)>
    Public Property DataCommandLogID As Integer

    <[ReadOnly](True)>
    Public Property DataCommandQueryID As Integer

    Protected Overrides Sub GetRowDataItems()
    End Sub
    Protected Overrides Sub SetRowDataItems()
    End Sub

    Public Function SelectSnapshots(commandid As Integer, Optional sortorder As DataSource.DataRowSortOrder = DataSource.DataRowSortOrder.Sort_Row_Desc) As Boolean
        Return True
    End Function
    Public Function LoadSnapshot(snapshotid As Integer) As Boolean
        Return True
    End Function
    Public Function DeleteSnapshot(snapshotid As Integer, Optional ByRef result As Integer = 0) As Boolean
        Return True
    End Function
    Public Function DeleteSnapshots(commandid As Integer, Optional ByRef result As Integer = 0) As Boolean
        Return True
    End Function
#End Region

End Class
