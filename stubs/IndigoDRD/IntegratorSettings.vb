' Stand-in for the integrator host's system settings, which the report publish manager loads
' before it builds its default store folder and which can't be had. The stand-in host has no
' system settings of its own to load, so the manager goes on with its defaults.

Namespace Global.Rentelor_Integrator

    Public Class IntegratorSettings

        ''' <summary>
        ''' Loads the host's system settings; the stand-in host keeps none.
        ''' </summary>
        Public Shared Sub LoadSystemSettings()
        End Sub

    End Class

End Namespace
