' Two flags, Enabled and Locked, are kept in private fields, separate from the base UserControl
' state. Every set raises a change event, and setting Locked also raises StateChanged with the new
' value. InitProperties applies the defaults through the properties, so calling it raises all
' three events.
Option Strict Off
Option Explicit On
Namespace EnhControls
Partial Public Class Button
    Inherits System.Windows.Forms.UserControl

    Const DefaultEnabled As Boolean = False
    Const DefaultLocked As Boolean = True
    Dim mLocked As Boolean
    Dim mEnabled As Boolean
    ' Default property values
    Public Shadows Event EnabledChange()
    Public Shadows Event LockedChange()
    Public Shadows Event StateChanged(ByVal e As Boolean)

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    ''' <summary>
    ''' Shadows means the base Enabled, and so the control's input state, is not changed by this
    ''' setter.
    ''' </summary>
    Public Shadows Property Enabled() As Boolean
        Get
            Return mEnabled
        End Get
        Set(ByVal Value As Boolean)
            mEnabled = Value
            RaiseEvent EnabledChange()
        End Set
    End Property
    ''' <summary>
    ''' LockedChange is raised before StateChanged. Both fire on every set, including a repeated
    ''' value.
    ''' </summary>
    Public Property Locked() As Boolean
        Get
            Return mLocked
        End Get
        Set(ByVal Value As Boolean)
            mLocked = Value
            RaiseEvent LockedChange()
            RaiseEvent StateChanged(Value)
        End Set
    End Property

    Private Sub imgEnabled_Click(ByVal e As Object, ByVal p As System.EventArgs)
    End Sub
    Private Sub imgEnabled_MouseDown(ByVal e As Object, ByVal p As MouseEventArgs)
    End Sub
    ''' <summary>
    ''' This gives Enabled False and Locked True, the reverse of the field defaults (both False)
    ''' before this call.
    ''' </summary>
    Public Sub InitProperties()
        Enabled = DefaultEnabled
        Locked = DefaultLocked
    End Sub
    Private Sub UserControl_Initialize(ByVal e As Object, ByVal p As EventArgs)
    End Sub
    Private Sub SetupForm()
    End Sub

    <System.Runtime.InteropServices.ProgId("StateChangedEventArgs_NET.StateChangedEventArgs")> _
    Public NotInheritable Class StateChangedEventArgs
        Inherits System.EventArgs
        Public blnLocked As Boolean
        Public Sub New(ByRef e As Boolean)
            MyBase.New()
            blnLocked = e
        End Sub
    End Class
End Class
End Namespace
