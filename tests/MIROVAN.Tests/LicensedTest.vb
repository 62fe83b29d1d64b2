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

    ''' <summary>A member of a window (its controls and menu items are Friend).</summary>
    Protected Shared Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return DirectCast(owner.GetType().GetProperty(name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).GetValue(owner), T)
    End Function

End Class
