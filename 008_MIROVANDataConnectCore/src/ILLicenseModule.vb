''' <summary>
''' Reports the module as active and licensed: both checks return True unconditionally.
''' </summary>
Friend Class ILLicenseModule

    Friend Shared Function IsModuleActive() As Boolean

        Return True
    End Function

    Friend Shared Function IsModuleLicensed() As Boolean

        Return True
    End Function

End Class
