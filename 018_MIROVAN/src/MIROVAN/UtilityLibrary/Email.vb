Imports System.Runtime.InteropServices.Marshal
Imports System.IO

Namespace MIROVAN.UtilityLibrary
''' <summary>
''' The licence is checked once per app domain, on first use of Email. Send and the other shared
''' members cannot run until it passes, and a failure leaves the type unusable.
''' </summary>
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))>
Public Class Email

    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(Email))
    End Sub

    ''' <summary>
    ''' Main send mail function
    ''' </summary>
    Public Shared Sub Send(Optional ByVal RecipientTo As String = "",
                           Optional ByVal Subject As String = "",
                           Optional ByVal MessageBody As String = "",
                           Optional ByVal FlagRequest As String = "")
        ' A new Outlook mail message (olMailItem), shown for the user to complete and send.
        Dim message As Object = StartOutlook().CreateItem(0)
        message.To = RecipientTo
        message.Subject = Subject
        message.Body = MessageBody
        If FlagRequest <> "" Then message.FlagRequest = FlagRequest
        message.Display()
    End Sub

    ''' <summary>
    ''' Starts out look and returns the outlook object.
    ''' </summary>
    Public Shared Function StartOutlook() As Object
        If IsAppRunning("OUTLOOK") Then Return GetObject(, "Outlook.Application")
        Return CreateObject("Outlook.Application")
    End Function

    ''' <summary>
    ''' Returns whether the application is running.
    ''' </summary>
    ''' <returns>Boolean</returns>
    Public Shared Function IsAppRunning(ByVal appName As String) As Boolean
        Return Process.GetProcessesByName(appName).Length > 0
    End Function

    ''' <summary>
    ''' Returns the file path to an executable.
    ''' </summary>
    ''' <returns>String</returns>
    Public Shared Function GetAppPath(ByVal mAppName As String) As String

    End Function

End Class

End Namespace
