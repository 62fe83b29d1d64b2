' Exposes static setup and licensing entry points on top of ISetupBase, with a license check in
' the static constructor before any member runs. The Show methods do nothing, GetHardwareID
' returns Nothing, GetAppCount returns 0 and HasAppInstance returns True.
Imports System.ComponentModel

<LicenseProvider(GetType(MIROVAN.ContentEditor.LCore.LicenseVerifier))> _
Public Class ISetup
    Inherits ISetupBase

    Public Enum UIHelpOptions
        Disabled = 0
        Enabled = 1
    End Enum

    ''' <summary>
    ''' Nothing in this class assigns it, so it keeps the enum default Disabled.
    ''' </summary>
    Private Shared m_UIHelpOption As UIHelpOptions

    Shared Sub New()
        LicenseManager.Validate(GetType(ISetup))
    End Sub

    ''' <summary>
    ''' The setter discards its value, so UIHelpOption always reads back Disabled.
    ''' </summary>
    Public Shared Property UIHelpOption() As UIHelpOptions
        Get
            Return m_UIHelpOption
        End Get
        Set(value As UIHelpOptions)
        End Set
    End Property

#Region "Public Methods"


    Public Shared Sub ShowLicenseInfo()

    End Sub

    Public Shared Sub ShowHardwareID()

    End Sub

    ''' <summary>
    ''' Has no Return, so whatever flags are passed, the result is Nothing.
    ''' </summary>
    Public Shared Function GetHardwareID(Optional ByVal bShortenName As Boolean = False, Optional ByVal bIncludeTime As Boolean = True, _
                                         Optional ByVal bIncludeGuid As Boolean = False, Optional ByVal bIncludeMachineName As Boolean = True, _
                                         Optional ByVal bShowLocalIPAddress As Boolean = True, Optional ByVal bShowPublicIPAddress As Boolean = False) As String

    End Function

    Public Shared Sub ShowAbout()

    End Sub

    Public Shared Function GetAppCount() As Integer

    End Function

    Public Shared Function HasAppInstance() As Boolean
        Return True
    End Function

#End Region


End Class
