Imports System.Xml.Serialization

Imports MIROVAN.Common
Imports MIROVAN.DataEngine
Imports MIROVAN.DataURIHelper
Imports MIROVAN.UtilityLibrary

''' <summary>
''' One output target in an ordered list. New items start enabled with ExecutionOrder 0, so
''' items that are never given an order all share the same position.
''' </summary>
<Serializable>
Public Class DataOutputItem
    Inherits EngineClassBase

    Private m_DataOutputGUID As String
    Private m_Enabled As Boolean
    Private m_ExecutionOrder As Integer

    Sub New()
        MyBase.New()

        m_Enabled = True
        m_ExecutionOrder = 0
    End Sub

    ''' <summary>
    ''' Sets the same defaults as the parameterless constructor, then the GUID that links this
    ''' item to its output target.
    ''' </summary>
    Sub New(ByVal DataOutputGUID As String)
        MyBase.New()

        m_Enabled = True
        m_ExecutionOrder = 0
        Me.DataOutputGUID = DataOutputGUID
    End Sub

    Public Property DataOutputGUID As String
        Get
            Return m_DataOutputGUID
        End Get
        Set(ByVal value As String)
            m_DataOutputGUID = value
        End Set
    End Property

    Public Property Enabled As Boolean
        Get
            Return m_Enabled
        End Get
        Set(ByVal value As Boolean)
            m_Enabled = value
        End Set
    End Property

    Public Property ExecutionOrder As Integer
        Get
            Return m_ExecutionOrder
        End Get
        Set(ByVal value As Integer)
            m_ExecutionOrder = value
        End Set
    End Property
End Class

''' <summary>
''' XmlRoot and XmlType fix the serialized element name to DataOutputItems, so renaming the
''' class does not change the XML.
''' </summary>
<Serializable>
<XmlRoot("DataOutputItems")>
<XmlType(TypeName:="DataOutputItems")>
Public Class DataOutputItems
    Inherits EngineCollectionBase(Of DataOutputItem)

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The output items of the given execution plan, kept in its data folder.
    ''' </summary>
    Public Sub New(ByVal Plan As DataExecutionPlan)
        MyBase.New()
        m_Plan = Plan
    End Sub

    <NonSerialized()> Private m_Plan As DataExecutionPlan
    Private m_Log As New DataOutputLog

    ''' <summary>
    ''' How the plan's run is shown and logged.
    ''' </summary>
    Public Property Log As DataOutputLog
        Get
            Return m_Log
        End Get
        Set(ByVal value As DataOutputLog)
            m_Log = value
        End Set
    End Property

    ''' <summary>
    ''' Writes the items to the data folder of their plan.
    ''' </summary>
    Public Sub SaveData()
        IO.File.WriteAllText(DataFile(m_Plan.GUID, "DataOutputItems"), ToXml(Me))
    End Sub

    ''' <summary>
    ''' Reads the items from the data folder of the plan with the given GUID; False when it holds
    ''' none, or when there is no GUID (a new plan, not yet kept in the store, has no data folder).
    ''' </summary>
    Public Function LoadData(ByVal DataGUID As String) As Boolean
        If String.IsNullOrEmpty(DataGUID) Then Return False
        Dim file As String = DataFile(DataGUID, "DataOutputItems")
        If Not IO.File.Exists(file) Then Return False
        Dim loaded As DataOutputItems = DirectCast(FromXml(GetType(DataOutputItems), IO.File.ReadAllText(file)), DataOutputItems)
        Me.Clear()
        Me.AddRange(loaded)
        Return True
    End Function

    ''' <summary>
    ''' Counts only items with Enabled set. An empty collection, or one with every item switched
    ''' off, returns 0.
    ''' </summary>
    Public Function GetEnabledCount() As Integer
        Dim _EnabledItemsCount = From Item In MyBase.GetItemsArray Where Item.Enabled
        Return _EnabledItemsCount.Count
    End Function

End Class

''' <summary>
''' Which controls show a plan's run.
''' </summary>
Public Enum ShowControlOptions
    Progress_Status_Label = 0
    None = 1
End Enum

''' <summary>
''' How a plan's run is shown: by default its progress goes to the status label.
''' </summary>
<Serializable>
Public Class DataOutputLog
    Public Property ShowControls As ShowControlOptions
End Class
