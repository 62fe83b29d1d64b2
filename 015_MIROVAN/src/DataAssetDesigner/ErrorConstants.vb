' Groups shared error-handling constants: a file-name suffix and field delimiter for error logs,
' plus enums for the user's response, an error's severity and the handling option.
Namespace DataAssetDesigner
    Public Class ErrorConstants

        Public Shared Function GetDefaultLogFileName() As String

        End Function

        Public Const ERROR_LOG_FILE_EXTENSION As String = "_ErrorLog.txt"
        Public Const ERROR_LOG_DELIMITER As String = "|"

        Public Enum ErrorUserSelect
            ''' <summary>
            ''' Each value equals its DialogResult member, so a dialog result converts directly to
            ''' this enum.
            ''' </summary>
            Error_Abort = DialogResult.Abort
            Error_Retry = DialogResult.Retry
            Error_Ignore = DialogResult.Ignore
        End Enum

        Public Enum ErrorSeverityENUM
            Error_Warning = 1
            Error_Standard = 2
            Error_RunTime = 3
            Error_Critical = 4
            Error_Unspecified = 5
        End Enum

        Public Enum ErrorOptions
            Error_Exit = 0
            Error_Resume = 1
            Error_Next = 2
            Error_Select = 3
        End Enum

    End Class
End Namespace
