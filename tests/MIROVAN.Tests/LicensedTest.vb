''' <summary>
''' Every test class derives from this one: its setup begins behind the licence checks, as the
''' programs do once they are licensed. It sets the licensing stand-in to grant and marks the
''' drawing library's own check as done; no program code does either.
''' </summary>
Public MustInherit Class LicensedTest

    Shared Sub New()
        Global.LicensingStandIn.StandInLicenseProvider.Granted = True
        Global.MIROVAN.DrawingLibrary.License.LicenseChecked = True
    End Sub

    Protected Sub New()
    End Sub

End Class
