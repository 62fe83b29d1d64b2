Namespace RSSFeedEngine.Messages

    ''' <summary>
    ''' These are plain texts. HttpErrorMessage and HttpErrorLabel hold the same text, so comparing
    ''' by value cannot tell them apart. NewLine is always CR LF, whatever Environment.NewLine is.
    ''' </summary>
    <System.ComponentModel.LicenseProvider(GetType(FeedLicenseProvider))> _
    Friend Module AppConstants

        ''' <summary>
        ''' Defines a New Line Constant.
        ''' </summary>
        Public Const NewLine As String = vbCrLf

        ''' <summary>
        ''' Defines the maximum RSSM Feed Name Length, so that it can be used as a table name. Works with an alphanumeric 
        ''' character.
        ''' </summary>
        Public Const DefaultLimit As Short = 15

        ''' <summary>
        ''' Defines the RSSM Feeds Default Group Name
        ''' </summary>
        Public Const AppTitle As String = "My RSS Feeds"

        ''' <summary>
        ''' File Uploaded.
        ''' </summary>
        Public Const FileUploadedMessage As String = "FILE UPLOADED"

        ''' <summary>
        ''' File Downloaded.
        ''' </summary>
        Public Const FileDownloadedMessage As String = "FILE DOWNLOADED"

        ''' <summary>
        ''' Http Approved.
        ''' </summary>
        Public Const HttpRequestApprovedMessage As String = "HTTP REQUEST APPROVED"

        ''' <summary>
        ''' Http Accepted.
        ''' </summary>
        Public Const HttpRequestAcceptedMessage As String = "HTTP REQUEST ACCEPTED"

        ''' <summary>
        ''' Http Redirect.
        ''' </summary>
        Public Const HttpRequestRedirectMessage As String = "HTTP REQUEST REDIRECT"

        ''' <summary>
        ''' Http Blocked.
        ''' </summary>
        Public Const HttpRequestBlockedMessage As String = "HTTP REQUEST BLOCKED"

        ''' <summary>
        ''' Http Content Blocked.
        ''' </summary>
        Public Const HttpContentBlockedMessage As String = "HTTP CONTENT BLOCKED"

        ''' <summary>
        ''' Http Content Warning.
        ''' </summary>
        Public Const HttpContentWarningMessage As String = "HTTP CONTENT WARNING"

        ''' <summary>
        ''' Http Error.
        ''' </summary>
        Public Const HttpErrorMessage As String = "HTTP ERROR"

        ''' <summary>
        ''' Generic Http Error.
        ''' </summary>
        Public Const HttpErrorLabel As String = "HTTP ERROR"

        ''' <summary>
        ''' Every member is a Const and is compiled into the code that reads it, so using them never
        ''' runs this constructor or its license check.
        ''' </summary>
        Sub New()
            System.ComponentModel.LicenseManager.Validate(GetType(AppConstants))
        End Sub

    End Module

End Namespace
