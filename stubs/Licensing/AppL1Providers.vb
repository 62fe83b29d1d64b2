' Stand-ins for parts of the product's licensing system, which can't be had, that App L1's files
' (017 Licensing.LicenseInfo and Monitoring.EvaluationState) name: the licence state type and the
' evaluation monitor. Neither holds or grants anything; the trial and licence checks stay with
' LicensingStandIn.StandInLicenseProvider, which refuses.

Namespace Global.Licensing
    ''' <summary>
    ''' The state of the current licence (LicenseInfo.CurrentLicense). The stand-in keeps none, so
    ''' CurrentLicense stays Nothing.
    ''' </summary>
    Public NotInheritable Class LicenseState
    End Class
End Namespace

Namespace Global.StateMachine
    ''' <summary>
    ''' The evaluation monitor that EvaluationState starts. The stand-in raises no event and
    ''' changes no state.
    ''' </summary>
    Public NotInheritable Class StateInitializer
    End Class
End Namespace
