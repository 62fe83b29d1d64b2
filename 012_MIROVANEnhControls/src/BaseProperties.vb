' Shared base for the expandable style settings objects, Border and Text. It holds an Enabled flag
' and an owner control reference, and it can copy itself. Each type checks its license once, in
' its shared constructor.
Imports System.CodeDom
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Drawing.Drawing2D
<System.ComponentModel.LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider)), System.Serializable()> _
Public MustInherit Class BaseProperties

    Private _enabled As Boolean
    ''' <summary>
    ''' NonSerialized keeps the control reference out of binary serialization of this Serializable
    ''' object.
    ''' </summary>
    <NonSerialized()> Private _control As System.Windows.Forms.Control

    Shared Sub New()
        LicenseManager.Validate(GetType(BaseProperties))
    End Sub

    Public Sub SetControl(ByVal ownerControl As System.Windows.Forms.Control)
        Me._control = ownerControl
    End Sub

    <NotifyParentProperty(True), Browsable(True), Description("Enable or disable the Shape styling."), DisplayName("Enabled")> _
    Public Overridable Property Enabled() As Boolean
        Get
            Return Me._enabled
        End Get
        Set(ByVal Value As Boolean)
            Me._enabled = Value
        End Set
    End Property

    ''' <summary>
    ''' MemberwiseClone makes a shallow copy, so reference fields such as the control or a Font are
    ''' shared, not duplicated.
    ''' </summary>
    Public Function CopyObject() As Object
        Return Me.MemberwiseClone()
    End Function

End Class
