' Holds no flags; its only code validates the module's license when it is first used.
Namespace RSSFeedEngine.Options

    <System.ComponentModel.LicenseProvider(GetType(FeedLicenseProvider))> _
    Friend Module FeatureFlags

        Sub New()
            System.ComponentModel.LicenseManager.Validate(GetType(FeatureFlags))
        End Sub

    End Module

End Namespace
