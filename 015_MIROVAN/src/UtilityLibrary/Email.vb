Imports System.Net.Mail

Namespace UtilityLibrary
Public Class Email

#Region "Public Methods"

    ''' <summary>
    ''' Send an Email to the Given Address Over the Default SMTP Mail Server
    ''' </summary>
    ''' <param name="fromAddress">The From Address</param>
    ''' <param name="toAddress">The Recipient Address</param>
    ''' <param name="subject">The Subject of the Email</param>
    ''' <param name="body">The Plain Text Body of the Email</param>
    ''' <remarks></remarks>
    Public Shared Sub Send(Optional ByVal fromAddress As String = "", Optional ByVal toAddress As String = "", _
                               Optional ByVal subject As String = "", Optional ByVal body As String = "")

        ' Make the Mail Message
        Using mailMe As New MailMessage
            mailMe.Body = body
            mailMe.Subject = subject
            ' MailAddress throws for an empty or malformed address, so a call using the default ""
            ' fails here before anything is sent.
            mailMe.From = New MailAddress(fromAddress)
            ' Several recipients can be given separated by commas; an empty string throws.
            mailMe.To.Add(toAddress)

            ' Create the SMTP Client
            Using smtpClient As SmtpClient = New SmtpClient()

                ' This will send the message over the lan to 
                ' the SMTP mail relay
                smtpClient.Send(mailMe)
            End Using
        End Using

    End Sub

    ''' <summary>
    ''' Starts Microsoft Outlook on the Machine if Not Already
    ''' Started.
    ''' </summary>
    ''' <returns>Outlook.Application</returns>
    ''' <remarks></remarks>
    Public Shared Function StartOutlook()

        Const STR_OUTLOOK_APP_NAME As String = "Outlook.Application"

        ' Microsoft Outlook
        Dim app As Object = Nothing

        Try

            ' Look for a running Outlook Application; an exception
            ' is thrown when none is running
            app = GetObject(, STR_OUTLOOK_APP_NAME)

            ' We Need to start Outlook
            ' so we can Make this type of Email
        Catch ex As Exception
            ' CreateObject is not guarded, so its exception reaches the caller when Outlook cannot
            ' be started.
            app = CreateObject(STR_OUTLOOK_APP_NAME)
        End Try

        ' We have Started the Email App
        Return app

    End Function

    ''' <summary>
    ''' Indicates whether the Given Application is Running
    ''' </summary>
    ''' <param name="appName">The Process Name of the Application</param>
    ''' <returns>Boolean</returns>
    ''' <remarks></remarks>
    Public Shared Function IsAppRunning(ByVal appName As String) As Boolean
        ' Takes the process name without the ".exe" extension.
        Return Process.GetProcessesByName(appName).Length > 0
    End Function

    ''' <summary>
    ''' Gets the Executable Path of the Given Running Application
    ''' </summary>
    ''' <param name="appName">The Process Name of the Application</param>
    ''' <returns>String</returns>
    ''' <remarks>Returns an Empty String when the Application is not Running</remarks>
    Public Shared Function GetAppPath(ByVal appName As String) As String
        For Each proc As Process In Process.GetProcessesByName(appName)
            Try
                ' MainModule can throw for a process this one may not inspect; such instances are
                ' skipped and the next one is tried.
                Return proc.MainModule.FileName
            Catch ex As Exception
            End Try
        Next
        ' Also returned when instances are running but none of them could be read.
        Return String.Empty
    End Function

#End Region

End Class
End Namespace
