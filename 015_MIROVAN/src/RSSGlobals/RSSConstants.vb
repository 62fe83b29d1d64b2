' Shared constants for the RSS engine: a CRLF token separator, a 15-character title limit, the
' default category name, and the label written for each kind of log entry.
Imports MIROVAN
Namespace Global.RSSGlobals
Module RSSConstants
  Public Const XML_TOKEN_SEP As String = vbCrLf
  Public Const MAX_TITLE_LENGTH As Int16 = 15
  Public Const DEFAULT_RSS_CATEGORY As String = "My RSS Feeds"
  Public Const RSS_LOG_TYPE_FILE_UPLOADED As String = "FILE UPLOADED"
  Public Const RSS_LOG_TYPE_FILE_DOWNLOADED As String = "FILE DOWNLOADED"
  Public Const RSS_LOG_TYPE_HTTP_REQUEST_APPROVED As String = "HTTP REQUEST APPROVED"
  Public Const RSS_LOG_TYPE_HTTP_REQUEST_ACCEPTED As String = "HTTP REQUEST ACCEPTED"
  ''' <summary>
  ''' The constant's name ends in _OUT, but its text is just "HTTP REQUEST REDIRECT", so match on
  ''' the text when reading logs.
  ''' </summary>
  Public Const RSS_LOG_TYPE_HTTP_REQUEST_REDIRECT_OUT As String = "HTTP REQUEST REDIRECT"
  Public Const RSS_LOG_TYPE_HTTP_REQUEST_BLOCKED As String = "HTTP REQUEST BLOCKED"
  Public Const RSS_LOG_TYPE_HTTP_CONTENT_BLOCKED As String = "HTTP CONTENT BLOCKED"
  Public Const RSS_LOG_TYPE_HTTP_CONTENT_WARNING As String = "HTTP CONTENT WARNING"
  Public Const RSS_LOG_TYPE_HTTP_CONTENT_ERROR As String = "HTTP CONTENT ERROR"
  Public Const RSS_LOG_TYPE_ERROR As String = "HTTP ERROR"
End Module
End Namespace
