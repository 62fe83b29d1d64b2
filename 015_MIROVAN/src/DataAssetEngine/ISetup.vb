' Extends the shared setup base with one shared switch for user interface help.
Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

    Public Class ISetup
        Inherits ISetupBase

        Public Enum UIHelpOptions
            Disabled
            Enabled
        End Enum

        Public Shared Property UIHelpOption() As UIHelpOptions
    End Class

End Namespace
