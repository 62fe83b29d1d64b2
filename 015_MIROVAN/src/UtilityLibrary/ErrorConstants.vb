Namespace UtilityLibrary
''' <summary>
''' These specify the options available with the ErrorOptions in ShowingErrorDialogs
''' </summary>
''' <remarks></remarks>
Public Class ErrorConstants


    ''' <summary>
    ''' The section delimiter in the ErrorLogging class.
    ''' </summary>
    ''' <remarks></remarks>
    Public Const ERROR_LOG_DELIMITER As String = "|"

    ''' <summary>
    ''' The file extension for Error Logs.
    ''' </summary>
    ''' <remarks></remarks>
    Public Const ERROR_LOG_FILE_EXTENSION As String = "_ErrorLog.txt"

    ''' <summary>
    ''' The log file ErrorLog uses while ErrorControl.LogFileName is unset.
    ''' </summary>
    Public Const LOG_FILE_NAME_DEFAULT As String = "ErrorLog" & ERROR_LOG_FILE_EXTENSION

    ''' <summary>
    ''' Each member equals its DialogResult value, so a dialog result can be cast straight to this
    ''' enum.
    ''' </summary>
    Public Enum ErrorUserSelect As Int32
        ' These specify the Responses that the User can make
        ' when the ShowErrorMessage option specifies a choice
        Error_Abort = DialogResult.Abort
        Error_Retry = DialogResult.Retry
        Error_Ignore = DialogResult.Ignore
        ' The buttons of the error dialog and the error report window.
        vbUserSelectClose = 100
        vbUserSelectCopy = 101
        vbUserSelectEventLog = 102
        vbUserSelectmnuHelpTopics = 103
        vbUserSelectPrint = 104
        vbUserSelectSendReportViaEmail = 105
    End Enum

    ''' <summary>
    ''' First member is 1; a field left at its default 0 matches no named severity.
    ''' </summary>
    Public Enum ErrorSeverityENUM As Int32
        Error_Warning = 1
        Error_Standard = 2
        Error_RunTime = 3
        Error_Critical = 4
        Error_Unspecified = 5
    End Enum

    Public Enum ErrorOptions As Int32
        Error_Exit = 0
        Error_Resume = 1
        Error_Next = 2
        Error_Select = 3
    End Enum

    ''' <summary>
    ''' Gets the Default Log File Name in the Format
    ''' yyyyMMdd Placed into Log File Name + ERROR_LOG_FILE_EXTENSION constant
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Shared Function GetDefaultLogFileName() As String
        ' Local date, year first, so there is one name per local day and the names sort by date.
        Return DateTime.Now.ToString("yyyyMMdd") & ERROR_LOG_FILE_EXTENSION
    End Function

End Class
End Namespace
