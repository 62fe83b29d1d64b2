Namespace MIROVAN.UtilityLibrary
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class frmLicenseRequest

    Shared Sub New()
        ' Runs once, before the form is first used; if the licence provider rejects the type, the
        ' exception stops any instance from being created.
        System.ComponentModel.LicenseManager.Validate(GetType(frmLicenseRequest))
    End Sub

End Class
End Namespace
