' Holds shared error-handling values: a log delimiter, a log file suffix, a default log name
' lookup that gives Nothing, and enums for choices, options and severity.
Namespace DataEngine.Core
Public Class ErrorConstants

  Public Const ERROR_LOG_DELIMITER As String = "|"
  Public Const ERROR_LOG_FILE_EXTENSION As String = "_ErrorLog.txt"
  Public Shared Function GetDefaultLogFileName() As String

    Return Nothing

  End Function

  Public Enum ErrorUserSelect
    ''' <summary>
    ''' Retry and Ignore follow as 4 and 5.
    ''' </summary>
    Error_Abort = 3
    Error_Retry
    Error_Ignore
  End Enum

  Public Enum ErrorOptions
    Error_Exit = 0
    Error_Resume = 1
    Error_Next = 2
    Error_Select = 3
  End Enum

  Public Enum ErrorSeverityENUM
    ''' <summary>
    ''' No member is 0, so an unset variable holds no named severity.
    ''' </summary>
    Error_Warning = 1
    Error_Standard
    Error_RunTime
    Error_Critical
    Error_Unspecified
  End Enum

End Class
End Namespace
