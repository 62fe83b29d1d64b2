' Provides a property-grid string converter with a restricted drop-down list, backed by a DataSet
' and table names kept in shared fields that every user of the converter sees.
Imports System.ComponentModel
Imports System.Data.SqlClient

Namespace DataReportEngine
Public Class DataTablesList
    Inherits StringConverter


    Private Shared _Data As DataSet
    Private Shared _DataTables As String() = Nothing
    Shared ReadOnly Property DataSource As DataSet
        Get
            Return _Data
        End Get
    End Property

    Shared ReadOnly Property DataTables As String()
        Get
            Return _DataTables
        End Get
    End Property

    Public Overloads Shared Sub Clear()

    End Sub

    Public Overloads Shared Sub Load(e As DataSet)

    End Sub
    Public Overloads Shared Sub Load(ByVal e As DataTable)

    End Sub


    ''' <summary>
    ''' Returns Nothing, so no drop-down entries are offered.
    ''' </summary>
    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As StandardValuesCollection

        Return Nothing

    End Function

    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean

        Return True

    End Function

    ''' <summary>
    ''' Together with GetStandardValuesSupported returning True, this makes the grid offer a fixed
    ''' list instead of free text.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean


        Return True

    End Function

End Class

End Namespace
