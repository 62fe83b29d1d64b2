' Two untyped Friend fields shared across the assembly; first use of the module validates its
' license.
Namespace RSSFeedEngine.State

    <System.ComponentModel.LicenseProvider(GetType(FeedLicenseProvider))> _
    Friend Module SharedState

        Public SharedValue As Object
        Public SharedObject As Object

        Sub New()
            System.ComponentModel.LicenseManager.Validate(GetType(SharedState))
        End Sub

    End Module

End Namespace
