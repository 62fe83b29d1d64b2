' Keeps two flags, Enabled and Locked, and each setter shows one picture of a pair and hides the
' other, so the flag and what is drawn stay in step. Handlers report these states as events: the
' enabled and locked handlers send the stored flags, and the mouse-up handler sends whether the
' locked picture is showing. The license check runs once for the type before any instance is
' built.
Imports System.ComponentModel
Imports System.Runtime.InteropServices

<LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider))> _
Partial Public Class Button

    Public Sub New()
        MyBase.New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Validate throws if the provider refuses the license, so neither this control nor its
    ''' instances can be created.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(Button))
    End Sub

#Region " Class Declarations "

    <LicenseProvider(GetType(LicenseTypes.ControlLicenseProvider)), _
    ProgId("StateChangedEventArgs_NET.StateChangedEventArgs")> _
    Public NotInheritable Class StateChangedEventArgs
        Inherits System.EventArgs
        ''' <summary>
        ''' Holds the visibility of imgLocked at mouse-up, not the stored m_Locked flag.
        ''' </summary>
        Public blnLocked As Boolean

        Sub New(ByRef blnLocked As Boolean)
            MyBase.New()
            Me.blnLocked = blnLocked
        End Sub

        Shared Sub New()
            LicenseManager.Validate(GetType(StateChangedEventArgs))
        End Sub
    End Class

    Const blnEnabled As Boolean = False
    Const blnLocked As Boolean = True

#Region " Private Members "

    Private m_Enabled As Boolean
    Private m_Locked As Boolean

#End Region

#End Region

#Region " Public Members "

    Public Event EnabledChange(ByVal Value As Boolean)
    Public Event LockedChange(ByVal Value As Boolean)
    Public Event StateChanged(ByVal e As StateChangedEventArgs)

    Public Property Enabled() As Boolean
        Get
            Enabled = m_Enabled
        End Get
        Set(ByVal Value As Boolean)
            ' The flag starts False while every picture starts hidden, so the pictures are
            ' compared as well as the flag.
            If m_Enabled <> Value OrElse imgEnabled.Visible <> Value OrElse imgDisabled.Visible = Value Then
                ' With the flag False and both pictures hidden, setting False still gets here
                ' because imgDisabled.Visible = False is true, so imgDisabled is then shown.
                m_Enabled = Value
                If Value Then
                    'enable
                    imgDisabled.Visible = False
                    imgEnabled.Visible = True
                Else
                    'disable
                    imgDisabled.Visible = True
                    imgEnabled.Visible = False
                End If
            End If
        End Set
    End Property

    Public Property Locked() As Boolean
        Get
            Locked = m_Locked
        End Get
        Set(ByVal Value As Boolean)
            ' Same start state as Enabled: the pictures are compared as well as the flag.
            If m_Locked <> Value OrElse imgLocked.Visible <> Value OrElse img.Visible = Value Then
                ' Setting True when the flag is already True but imgLocked is hidden still gets
                ' here, because imgLocked.Visible differs from Value.
                m_Locked = Value
                If Value Then
                    'lock
                    imgLocked.Visible = True
                    img.Visible = False
                Else
                    'unlock
                    imgLocked.Visible = False
                    img.Visible = True
                End If
            End If
        End Set
    End Property

#End Region

#Region " Custom Methods "

    Private Sub img_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent EnabledChange(m_Enabled)
    End Sub

    Private Sub img_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' Reads the picture rather than the flag, so listeners get the locked state as it is
        ' drawn.
        RaiseEvent StateChanged(New StateChangedEventArgs(imgLocked.Visible))
    End Sub

    ''' <summary>
    ''' Sets only the flags and leaves the pictures unchanged; the next Enabled or Locked set still
    ''' redraws them because the setters compare picture visibility.
    ''' </summary>
    Public Sub InitProperties()
        m_Enabled = True
        m_Locked = False
    End Sub

    Private Sub img_LockedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RaiseEvent LockedChange(m_Locked)
    End Sub
#End Region

End Class 'Button
