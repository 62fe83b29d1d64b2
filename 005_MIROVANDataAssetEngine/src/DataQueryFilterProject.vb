' Adds a DataFilters property of type DataSetFilters to everything DataQueryProject already holds,
' and is marked serializable in the same way as its base class.
Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataConnect.Core

<System.SerializableAttribute()> _
Public Class DataQueryFilterProject
   Inherits DataQueryProject

   Private m_DataFilters As DataSetFilters

#Region "   Properties   "
   Public Property DataFilters() As DataSetFilters
      Get
         Return Nothing
      End Get
      Set(ByVal value As DataSetFilters)
      End Set
   End Property

#End Region

End Class
