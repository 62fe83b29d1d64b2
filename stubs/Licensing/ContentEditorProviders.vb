' Stand-in for the licence provider that 003's designer files name as My.Licenses (ImagePropertiesForm,
' InsertContentForm, InsertDateForm): the product's licensing system, which can't be had. It refuses
' exactly as LicensingStandIn.StandInLicenseProvider does.

Namespace Global.MIROVAN.ContentEditor.My
    Public Class Licenses
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace
