Imports System.ComponentModel

Imports MIROVAN.DataEngine.Core

''' <summary>
''' One step of an execution plan, pointing at a data command query by its GUID string. A step
''' both runs and includes its data unless these are switched off.
''' </summary>
<Serializable(), LicenseProvider(GetType(EngineLicenseProvider))>
Public Class DataExecutionPlanItem
    Inherits EngineClassBase
    Sub New()

        MyBase.New()

    End Sub
    Sub New(ByVal DataCommandQueryGUID As String)

        Me.DataCommandQueryGUID = DataCommandQueryGUID

    End Sub
    ''' <summary>
    ''' Runs once, before the type is first used. If license validation fails here, every later
    ''' use of the type fails with a TypeInitializationException.
    ''' </summary>
    Shared Sub New()

        LicenseManager.Validate(GetType(DataExecutionPlanItem))

    End Sub

    Private mDataCommandQueryGUID As String
    Public Property DataCommandQueryGUID As String
        Get
            Return mDataCommandQueryGUID
        End Get
        Set(value As String)
            mDataCommandQueryGUID = value
        End Set
    End Property
    Private mExecutionOrder As Integer
    Public Property ExecutionOrder As Integer
        Get
            Return mExecutionOrder
        End Get
        Set(value As Integer)
            mExecutionOrder = value
        End Set
    End Property

    Private mIsEnabled As Boolean = True
    Public Property IsEnabled As Boolean
        Get
            Return mIsEnabled
        End Get
        Set(value As Boolean)
            mIsEnabled = value
        End Set
    End Property
    Private mIncludeData As Boolean = True
    Public Property IncludeData As Boolean
        Get
            Return mIncludeData
        End Get
        Set(value As Boolean)
            mIncludeData = value
        End Set
    End Property

End Class

<Serializable(), _
 System.Xml.Serialization.XmlRoot("DataExecutionPlanItems"), _
 System.Xml.Serialization.XmlType(TypeName:="DataExecutionPlanItems"), _
 LicenseProvider(GetType(EngineLicenseProvider))>
Public Class DataExecutionPlanItems
    Inherits EngineCollectionBase(Of DataExecutionPlanItem)
    Sub New()

        MyBase.New()

    End Sub
    Shared Sub New()

        LicenseManager.Validate(GetType(DataExecutionPlanItems))

    End Sub

    ''' <summary>
    ''' The steps of the given execution plan, kept in its data folder.
    ''' </summary>
    Sub New(ByVal Plan As DataExecutionPlan)

        MyBase.New()
        mPlan = Plan

    End Sub

    <NonSerialized()> Private mPlan As DataExecutionPlan

    ''' <summary>
    ''' The step selected for editing.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()> Public Property SelectedItem As DataExecutionPlanItem

    ''' <summary>
    ''' The report settings an older saved layout kept with the steps.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()> Public Property DataReporting As DataQuery

    ''' <summary>
    ''' The data filter settings an older saved layout kept with the steps.
    ''' </summary>
    <Xml.Serialization.XmlIgnore()> Public Property DataFilters As DataQuery

    ''' <summary>
    ''' Numbers the steps again in their list order, from 1.
    ''' </summary>
    Public Sub RestoreIDs()

        For Index As Integer = 0 To Me.Count - 1
            Me(Index).ExecutionOrder = Index + 1
        Next

    End Sub

    ''' <summary>
    ''' The steps as Base64 binary text, as the plan's record keeps them.
    ''' </summary>
    Public Function ToBinary() As String

        Return ItemsPersistence.ToBinary(Me.ToArray())

    End Function

    ''' <summary>
    ''' Replaces the steps with those of the binary text; False when the text holds none.
    ''' </summary>
    Public Function LoadBinary(ByVal Text As String) As Boolean

        If String.IsNullOrEmpty(Text) Then Return False
        Dim Loaded As DataExecutionPlanItem() = TryCast(ItemsPersistence.FromBinary(Text), DataExecutionPlanItem())
        If Loaded Is Nothing Then Return False
        Me.Clear()
        Me.AddRange(Loaded)
        Return True

    End Function

    ''' <summary>
    ''' Writes the steps to the data folder of their plan.
    ''' </summary>
    Public Sub SaveData()

        IO.File.WriteAllText(DataFile(mPlan.GUID, "DataExecutionPlanItems"), ToXml(Me))

    End Sub

    ''' <summary>
    ''' Reads the steps from the data folder of the plan with the given GUID; False when it holds
    ''' none.
    ''' </summary>
    Public Function LoadData(ByVal DataGUID As String) As Boolean

        Dim File As String = DataFile(DataGUID, "DataExecutionPlanItems")
        If Not IO.File.Exists(File) Then Return False
        Return LoadXml(Me, IO.File.ReadAllText(File))

    End Function

    ''' <summary>
    ''' Drops the steps and the selection.
    ''' </summary>
    Public Sub Dispose()

        Me.SelectedItem = Nothing
        Me.Clear()

    End Sub

    ''' <summary>
    ''' Counts only the steps with IsEnabled set, in any order; ExecutionOrder is not looked at.
    ''' An empty collection gives 0.
    ''' </summary>
    Public Function GetEnabledCount() As Integer

        Dim EnabledCount As Integer = 0

        For Each item As DataExecutionPlanItem In Me

            If item.IsEnabled = True Then

                EnabledCount += 1

            End If

        Next

        Return EnabledCount

    End Function
End Class
