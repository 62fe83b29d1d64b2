' Holds the settings for one data query: a connection string and integer data source type, the
' query language and text, and a namespace URI and prefix. Every property just reads or writes its
' own private field without checks, so Nothing, empty or inconsistent values pass straight
' through.
Imports System
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataConnect.Core

<System.SerializableAttribute()> _
Public Class DataQueryProject
Inherits EngineClassBase

Private m_NamespaceURI As String
Private m_NamespacePrefix As String
''' <summary>
''' Any Integer is accepted; nothing here limits its range.
''' </summary>
Private m_DataSourceType As Integer
Private m_ConnectionString As String
''' <summary>
''' Starts as SQL, the first enum member with value 0, until QueryType is set.
''' </summary>
Private m_QueryType As QueryTypes
Private m_QueryText As String

''' <summary>
''' Type of Query
''' </summary>
Public Enum QueryTypes
   SQL
   XQuery
   JQuery
End Enum
#Region "   Properties   "

Public Property NamespaceURI() As String
   Get
      Return m_NamespaceURI
   End Get
   Set(ByVal value As String)
      m_NamespaceURI = value
   End Set
End Property

Public Property NamespacePrefix() As String
   Get
      Return m_NamespacePrefix
   End Get
   Set(ByVal value As String)
      m_NamespacePrefix = value
   End Set
End Property

Public Property DataSourceType() As Integer
   Get
      Return m_DataSourceType
   End Get
   Set(ByVal value As Integer)
      m_DataSourceType = value
   End Set
End Property

Public Property ConnectionString() As String
   Get
      Return m_ConnectionString
   End Get
   Set(ByVal value As String)
      m_ConnectionString = value
   End Set
End Property

Public Property QueryType() As QueryTypes
   Get
      Return m_QueryType
   End Get
   Set(ByVal value As QueryTypes)
      m_QueryType = value
   End Set
End Property

Public Property QueryText() As String
   Get
      Return m_QueryText
   End Get
   Set(ByVal value As String)
      m_QueryText = value
   End Set
End Property

#End Region

End Class
