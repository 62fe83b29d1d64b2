' Gathers shared error-handling values: the delimiter and file suffix for error log entries,
' enumerations of error options, severities and user choices, and a default log file name. The
' shared constructor checks the license before any shared method here runs.
Imports System.Web
Imports System.Data.OleDb
Imports System.Data.SqlClient
Namespace MIROVAN.UtilityLibrary

#Region "Class - Error Constants Class"
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class ErrorConstants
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

    ''' <summary>
    ''' If LicenseManager.Validate throws, the type cannot be used. Constants and enum values are
    ''' compiled into their callers, so reading them does not run this check.
    ''' </summary>
    Shared Sub New()
        System.ComponentModel.LicenseManager.Validate(GetType(ErrorConstants))
    End Sub

    Public Shared Function GetDefaultLogFileName() As String
        GetDefaultLogFileName = "ErrorLog"

    End Function

End Class


#End Region
End Namespace
