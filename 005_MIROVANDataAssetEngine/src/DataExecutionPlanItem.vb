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
    ''' Counts only the steps with IsEnabled set, in any order; ExecutionOrder is not looked at.
    ''' An empty collection gives 0.
    ''' </summary>
    Public Function GetEnabledCount() As Integer

        Dim EnabledCount As Integer = 0

        For Each item In Me

            If item.IsEnabled = True Then

                EnabledCount += 1

            End If

        Next

        Return EnabledCount

    End Function
End Class
