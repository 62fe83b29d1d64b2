' Abstract serializable base for option groups that can be switched on or off and tied to a
' control; Enabled starts as True, and the control reference is excluded from serialization.
Imports MIROVAN.DrawingLibrary
Imports System.ComponentModel

Imports MIROVAN.DrawingLibrary.Library

Namespace DataReportEngine


<Serializable()> Public MustInherit Class BaseProperties

    Private m_Enabled As Boolean = True
    <NonSerialized()> Private m_Control As Control

#Region "CopyObject"
Public Function CopyObject() As Object
    
End Function
    
#End Region

#Region "Control Related"
	
#Region "SetControl"

Public Sub SetControl(e As Control)

End Sub
	
#End Region

#End Region

#Region "Enabled"

<Description("Enable or disable the Shape styling."), Browsable(True), NotifyParentProperty(True), DisplayName("Enabled") _
> Public Overridable Property Enabled As Boolean
    Get
        Return m_Enabled
    End Get
    Set(value As Boolean)
        m_Enabled = value
    End Set
End Property

#End Region

End Class

End Namespace
