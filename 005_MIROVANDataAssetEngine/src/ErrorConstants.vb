#Region " Imports "

Imports System

#End Region

''' <summary>
''' Error Constants for the Data Asset Engine.
''' </summary>
''' <remarks></remarks>
Public Class ErrorConstants

#Region " Constants "

    ''' <summary>
    ''' Error Log Delimiter
    ''' </summary>
    ''' <remarks></remarks>
    Public Const ERROR_LOG_DELIMITER As String = "|"

    ''' <summary>
    ''' Error Log File Extension
    ''' </summary>
    ''' <remarks></remarks>
    Public Const ERROR_LOG_FILE_EXTENSION As String = "_ErrorLog.txt"

#End Region

#Region " Shared Methods "

    ''' <summary>
    ''' Returns the Default Log File Name.
    ''' </summary>
    Public Shared Function GetDefaultLogFileName() As String

        ' ERROR_LOG_FILE_EXTENSION is a suffix that includes the underscore. The result is
        ' "Code Executor_ErrorLog.txt" inside the log directory, and Path.Combine adds a
        ' separator only when the directory does not already end with one.
        Return System.IO.Path.Combine(CalraNia.GetLogDirectory(), "Code Executor" + ERROR_LOG_FILE_EXTENSION)

    End Function

#End Region

#Region " ErrorOptions "

    ''' <summary>
    ''' The Error Options
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ErrorOptions
        ''' <summary>
        ''' Error Exit Flag
        ''' </summary>
        ''' <remarks></remarks>
        Error_Exit = 0
        ''' <summary>
        ''' Error Resume Flag
        ''' </summary>
        ''' <remarks></remarks>
        Error_Resume = 1
        ''' <summary>
        ''' Error Next Flag
        ''' </summary>
        ''' <remarks></remarks>
        Error_Next = 2
        ''' <summary>
        ''' Error Select Flag
        ''' </summary>
        ''' <remarks></remarks>
        Error_Select = 3
    End Enum

#End Region

#Region " ErrorUserSelect "

    ''' <summary>
    ''' Error User Selection
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ErrorUserSelect
        ''' <summary>
        ''' Error Abort Flag
        ''' </summary>
        ''' <remarks></remarks>
        Error_Abort = 3
        ''' <summary>
        ''' Error Retry Flag
        ''' </summary>
        ''' <remarks></remarks>
        Error_Retry = 4
        ''' <summary>
        ''' Error Ignore Flag
        ''' </summary>
        ''' <remarks></remarks>
        Error_Ignore = 5
    End Enum

#End Region

#Region " ErrorSeverity "

    ''' <summary>
    ''' Error Severity Enumeration
    ''' </summary>
    Public Enum ErrorSeverityENUM
        ''' <summary>
        ''' Warning
        ''' </summary>
        Error_Warning = 1
        ''' <summary>
        ''' Standard Error
        ''' </summary>
        Error_Standard = 2
        ''' <summary>
        ''' Run-time Error
        ''' </summary>
        Error_RunTime = 3
        ''' <summary>
        ''' Critical Error
        ''' </summary>
        Error_Critical = 4
        ''' <summary>
        ''' Unspecified Error
        ''' </summary>
        Error_Unspecified = 5
    End Enum

#End Region

End Class
