' Stand-ins for the product's licensing system (part 013, MIROVAN.ExprEvalEngine): one minimal provider
' class for each name that a LicenseProvider attribute of 013 uses and no other stand-in file holds,
' in the namespace where the attribute finds it. Each refuses exactly as
' LicensingStandIn.StandInLicenseProvider does.

Namespace Global.CyneLin_DLL_Licensing_Provider
    Public Class LicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.ExprEvalEngine
    Public Class MatrixLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.ExprEvalEngine.Licensing
    Public Class EngineLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace
