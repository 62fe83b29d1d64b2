' Gathers the error-log constants and the enumerations used to choose how a failure is handled,
' how severe it is and what the user picked, plus the default log file path.
Imports MIROVAN.UtilityLibrary

Namespace DataAssetEngine

    Public Class ErrorConstants
        '*******************************************************************************
        'Member Declarations
        '*******************************************************************************
        Public Const ERROR_LOG_DELIMITER As String = "|"
        Public Const ERROR_LOG_FILE_EXTENSION As String = "_ErrorLog.txt"

        Public Enum ErrorOptions
            Error_Exit = 0
            Error_Resume = 1
            Error_Next = 2
            Error_Select = 3
        End Enum

        Public Enum ErrorSeverityENUM
            Error_Warning = 1
            Error_Standard = 2
            Error_RunTime = 3
            Error_Critical = 4
            Error_Unspecified = 5
        End Enum

        Public Enum ErrorUserSelect
            Error_Abort = 3
            Error_Retry = 4
            Error_Ignore = 5
        End Enum


        '*******************************************************************************
        'Constructor
        '*******************************************************************************
        Public Sub New()

        End Sub

        '*******************************************************************************
        'Public Methods
        '*******************************************************************************
        Public Shared Function GetDefaultLogFileName() As String
            ' GetDefaultLogFolder's result is joined to the file name with no separator added, so
            ' the folder text must end in a path separator for the file to land inside that
            ' folder.
            Return (GetDefaultLogFolder() & "ErrorLog.txt")
        End Function

    End Class

End Namespace
