' Registration constants and two shared fields, set up once on first use of the module: the
' license is validated, the activation flag is cleared, then the application assembly's Guid is
' read.
Imports System.Runtime.InteropServices

Namespace RSSFeedEngine.Registration

    <System.ComponentModel.LicenseProvider(GetType(FeedLicenseProvider))> _
    Friend Module AppInfo

        Public _isActivated As Boolean
        Public Const RegistryKeyPath As String = "Software\MIROVAN Components"
        Public Const VersionNumber As String = "28"
        Public Const IsTrialMode As Boolean = False
        Public Const IsBetaBuild As Boolean = False
        Public Const IsReleaseBuild As Boolean = True
        Public _assemblyGuid As Object
        Public Const VendorUrl As String = "http://www.vendor.example"
        Public Const SupportUrl As String = "http://www.vendor.example/support"

        Sub New()
            System.ComponentModel.LicenseManager.Validate(GetType(AppInfo))
            _isActivated = False
            ' Takes the first GuidAttribute on the application assembly; with none, index 0 throws
            ' and the module fails to initialize.
            _assemblyGuid = DirectCast(My.Application.GetType().Assembly.GetCustomAttributes(GetType(GuidAttribute), False)(0), GuidAttribute).Value
            PerformChecks()
        End Sub

        Public Sub PerformChecks()
        End Sub

    End Module

End Namespace
