' Holds one entry of a data execution plan: a data command query GUID, an execution order, an
' enabled flag and an include-data flag. The order and both flags are changed through the base
' class's SetPropertyAndNotify only when the new value differs, but the GUID setter writes its
' field directly.
Imports System.Xml.Serialization

Namespace DataAssetEngine
''' <summary>
''' A Data Execution Plan Item contains the Data Command GUID of a Data Command within an Engine Task's Data Tasks List.
''' </summary>
''' <remarks></remarks>
<Serializable()> Public Class DataExecutionPlanItem
    Inherits MIROVAN.DataEngine.Core.EngineClassBase

#Region " ENGINE PROPERTIES "

    ' ENGINE PROPERTIES
    Private _data_command_query_guid As String
    Private _execution_order As Int32
    Private _is_enabled As Boolean
    Private _include_data As Boolean

#End Region

#Region " CONSTRUCTORS "

    ' DEFAULT
    Public Sub New()

        MyBase.New()

        _execution_order = 0
        ' These go through the properties, not the fields. Because both fields start as False,
        ' assigning True differs and so passes through SetPropertyAndNotify.
        Me.IsEnabled = True
        Me.IncludeData = True

    End Sub

    ' NEW
    Public Sub New(ByVal data_command_query_guid As String)

        MyBase.New()

        ' This constructor sets only the GUID. An item built this way starts with IsEnabled and
        ' IncludeData both False, unlike the default constructor where both are True.
        _data_command_query_guid = data_command_query_guid


    End Sub

#End Region

#Region "  PROPERTIES "

    Public Property DataCommandQueryGUID() As String
        Get
            Return _data_command_query_guid
        End Get
        Set(ByVal value As String)
            ' Unlike the other setters, this one has no equality check and does not call
            ' SetPropertyAndNotify.
            _data_command_query_guid = value
        End Set
    End Property


    Public Property ExecutionOrder() As Int32
        Get
            Return _execution_order
        End Get
        Set(ByVal value As Int32)
            If (_execution_order <> value) Then SetPropertyAndNotify("ExecutionOrder", _execution_order, _execution_order, value)
        End Set
    End Property

    Public Property IsEnabled() As Boolean
        Get
            Return _is_enabled
        End Get
        Set(ByVal value As Boolean)
            If (_is_enabled <> value) Then SetPropertyAndNotify("IsEnabled", _is_enabled, _is_enabled, value)
        End Set
    End Property

    Public Property IncludeData() As Boolean
        Get
            Return _include_data
        End Get
        Set(ByVal value As Boolean)
            If (_include_data <> value) Then SetPropertyAndNotify("IncludeData", _include_data, _include_data, value)
        End Set
    End Property

#End Region

#Region " METHODS "

#End Region

#Region "FUNCTIONS"

#End Region


End Class
End Namespace
