' Abstract serializable settings holder tied to a control through SetControl, exposing an Enabled
' switch that starts as True.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace EnhControls

<Serializable()> _
Public MustInherit Class BaseProperties

    Private m_enabled As Boolean = True
    ''' <summary>
    ''' Skipped by serialization, so a deserialized instance has no control until SetControl is
    ''' called again.
    ''' </summary>
    <NonSerialized()> Private m_control As Control

    Public Sub SetControl(ctrl As Control)
        Me.m_control = ctrl
    End Sub

    <NotifyParentProperty(True), Browsable(True), DisplayName("Enabled"), _
    Description("Enable or disable the Shape styling.")> _
    Public Overridable Property Enabled() As Boolean
        Get
            Return m_enabled
        End Get
        Set(ByVal Value As Boolean)
            m_enabled = Value
        End Set
    End Property

    Public Function CopyObject() As Object
        Return Nothing
    End Function

End Class
End Namespace
