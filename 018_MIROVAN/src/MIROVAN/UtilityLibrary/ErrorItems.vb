' A licensed collection of ErrorItem objects built on EngineCollectionBase. ErrorControl keeps one
' shared instance, and its Count is what ErrorCount returns.
Namespace MIROVAN.UtilityLibrary
<System.ComponentModel.LicenseProviderAttribute(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class ErrorItems
Inherits EngineCollectionBase(Of ErrorItem)

   Shared Sub New()
      Bootstrap.LicenseBootstrap.Initialize()
      System.ComponentModel.LicenseManager.Validate(GetType(ErrorItems))
   End Sub

   Public Sub New()
   End Sub

End Class
End Namespace
