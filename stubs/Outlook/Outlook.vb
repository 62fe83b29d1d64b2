' Stand-in for Microsoft Outlook over COM ("Outlook.Application"), which this machine lacks: the
' members that the callers use late-bound (CreateItem, and a mail item's To, Subject, Body,
' FlagRequest and Display). There is no Outlook window or mail account: Display keeps the message
' as an unsent e-mail file (.eml, which mail programs open as a draft) in the Drafts folder under
' "Outlook Files" in the user's documents folder.
Imports System.IO
Imports System.Text

Namespace Outlook

    <System.Runtime.InteropServices.ProgId("Outlook.Application")>
    Public Class Application

        ''' <summary>
        ''' A new item; olMailItem (0) is the only kind the callers make.
        ''' </summary>
        Public Function CreateItem(ByVal ItemType As Object) As MailItem
            Return New MailItem()
        End Function

    End Class

    Public Class MailItem

        Public Property [To] As String = ""
        Public Property Subject As String = ""
        Public Property Body As String = ""
        Public Property FlagRequest As String = ""

        ''' <summary>
        ''' The folder that holds the messages shown for the user to complete.
        ''' </summary>
        Public Shared ReadOnly Property DraftsFolder As String
            Get
                Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Outlook Files", "Drafts")
            End Get
        End Property

        ''' <summary>
        ''' The file the message was last kept in.
        ''' </summary>
        Public ReadOnly Property FileName As String

        Public Sub Display(Optional ByVal Modal As Object = Nothing)
            Directory.CreateDirectory(DraftsFolder)
            _FileName = Path.Combine(DraftsFolder, DateTime.Now.ToString("yyyyMMdd-HHmmss-fff") & ".eml")
            Dim message As New StringBuilder()
            message.Append("To: ").Append(Header([To])).Append(vbCrLf)
            message.Append("Subject: ").Append(Header(Subject)).Append(vbCrLf)
            If FlagRequest <> "" Then message.Append("X-Message-Flag: ").Append(Header(FlagRequest)).Append(vbCrLf)
            message.Append("X-Unsent: 1").Append(vbCrLf)
            message.Append("MIME-Version: 1.0").Append(vbCrLf)
            message.Append("Content-Type: text/plain; charset=utf-8").Append(vbCrLf)
            message.Append("Content-Transfer-Encoding: base64").Append(vbCrLf).Append(vbCrLf)
            message.Append(Convert.ToBase64String(Encoding.UTF8.GetBytes(If(Body, "")), Base64FormattingOptions.InsertLineBreaks)).Append(vbCrLf)
            File.WriteAllText(_FileName, message.ToString(), Encoding.ASCII)
        End Sub

        ''' <summary>
        ''' A header value, encoded (RFC 2047) where it is not plain ASCII.
        ''' </summary>
        Private Shared Function Header(ByVal value As String) As String
            value = If(value, "").Replace(vbCr, " ").Replace(vbLf, " ")
            If value.All(Function(c) AscW(c) >= 32 AndAlso AscW(c) < 127) Then Return value
            Return "=?utf-8?B?" & Convert.ToBase64String(Encoding.UTF8.GetBytes(value)) & "?="
        End Function

    End Class

End Namespace
