' Stand-ins for the product's licensing system, which can't be had: one minimal provider class
' for each name that a LicenseProvider attribute uses, in the namespace where the attribute finds it.
' Each refuses exactly as LicensingStandIn.StandInLicenseProvider does.

    Public Class AppLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class DataStoreLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class FeedLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class

Namespace Global.LicenseTypes
    Public Class ControlLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.Licensing
    Public Class ComponentLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class EngineLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.LicensingModel
    Public Class DataStoreLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.LicensingTypes
    Public Class LicenseKeyProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN
    Public Class ControlLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class LicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.ContentEditor
    Public Class EditorLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class LicenseM
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class cLic
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.ContentEditor.LCore
    Public Class LicenseVerifier
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.DataAssetDesigner.Licensing
    Public Class AppLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class LicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.DataAssetEngine
    Public Class CLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class ComponentLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class DAELicenseProviderHelper
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class DataEngineProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class EngineLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class IPEU_License
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class LicenseHelper
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class LicenseProviderGeneralPublicV3
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class MIROVAN_LicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class MirovanLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class UserLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.DataAssetEngine.Licensing
    Public Class DataLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class L2
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.UtilityLibrary.Licensing
    Public Class KeyedLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.DataBackup
    Public Class Licensed
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.DataEncryptTool.Retail
    Public Class LicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.DataEnginePro.Core
    Public Class DataEngineLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.DataURIHelper
    Public Class ComponentsLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class DataURILicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class OMNISC_RT_LICENSE_MANAGER
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class RuntimeLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.ExprEvalEngine
    Public Class NoLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class ProtectedLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class licensingProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.ExprEvalEngine.Licensing
    Public Class ExprEvalLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
    Public Class MIROVANLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.LicenseHelper
    Public Class ProjectLicenseManagerProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.SecClass
    Public Class ZalvoRaTrial
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace

Namespace Global.MIROVAN.Security
    Public Class MirovanLicenseProvider
        Inherits Global.LicensingStandIn.StandInLicenseProvider
    End Class
End Namespace
