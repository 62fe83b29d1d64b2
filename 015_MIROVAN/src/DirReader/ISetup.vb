Namespace DirReader

    ''' <summary>
    ''' All members are Shared.
    ''' </summary>
    Public Class ISetup
        Inherits ISetupBase

        ''' <summary>
        ''' Determines if the Help Button located en the message box window is enabled (o not)
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>
        Public Shared Property UIHelpOption() As UIHelpOptions

        ''' <summary>
        ''' Disabled is 0, so UIHelpOption reads Disabled until it is assigned.
        ''' </summary>
        Public Enum UIHelpOptions As Integer
            Disabled = 0
            Enabled = 1
        End Enum

        ''' <summary>
        '''    Shows the license information (copyright, terms and policies, etc).
        '''    </summary>
        ''' <remarks>
        ''' Will show the embegded license info.
        ''' If the are not licensee, or the copies have exceed the copy number, is not possible. Therefore, a trial information will be shown instead
        ''' </remarks>
        Public Shared Sub ShowLicenseInfo()

        End Sub

        ''' <summary>
        ''' Show the Hardware ID of the running machine
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Sub ShowHardwareID()
        End Sub


        ''' <summary>
        ''' Gets the machine hardware id for this project pourposes
        ''' </summary>
        ''' <param name="cpu"></param>
        ''' <param name="ethernet"></param>
        ''' <param name="wlan"></param>
        ''' <param name="bios"></param>
        ''' <param name="disk"></param>
        ''' <param name="mac"></param>
        ''' <returns></returns>
        ''' <remarks>Used if you wan to execute custom call outs to if user section to determine if an estated run is allowed for the hardware
        ''' Otherwise WarningLimit and AbortLimit will be applied.
        ''' For flows such as demostrations, home use or test pourposes, the GeneralSettings.ExecutionLimit.Status should be setted to 
        ''' disable the copy count execution count
        ''' </remarks>
        Public Shared Function GetHardwareID(Optional ByVal cpu As Boolean = False, Optional ByVal ethernet As Boolean = True, Optional ByVal wlan As Boolean = False, Optional ByVal bios As Boolean = True, Optional ByVal disk As Boolean = True, Optional ByVal mac As Boolean = False) As String
            ' When a caller omits the arguments, the ethernet, bios and disk sources are on and
            ' the cpu, wlan and mac sources are off. Editing these defaults changes which sources
            ' feed the ID for every call that relies on them. Callers receive Nothing and must
            ' test for it.
            Return Nothing
        End Function

        ''' <summary>
        ''' Shows the about information of the embedded file info section
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Sub ShowAbout()

        End Sub


        ''' <summary>
        ''' Always reports 0 instances.
        ''' </summary>
        Public Shared Function GetAppCount() As Integer
            Return 0
        End Function

        ''' <summary>
        ''' Always reports True, whatever is running.
        ''' </summary>
        Public Shared Function HasAppInstance() As Boolean
            Return True
        End Function


    End Class

End Namespace
