Namespace DataReportDesigner
Public Class ErrorConstants

    ''' <summary>
    ''' Numbering starts at 0, so Error_Exit is the default value of an unassigned field of this
    ''' type.
    ''' </summary>
    Public Enum ErrorOptions
        Error_Exit = 0 'Terminates program
        Error_Resume = 1 'Resumes execution at the line number given by the parameter
        Error_Next = 2 'Resumes program operation at the line after that which produced the error
        Error_Select = 3 'Query the user as to which error action to take
    End Enum

    ''' <summary>
    ''' Values 3 to 5 equal DialogResult.Abort, Retry and Ignore, so a dialog result converts
    ''' directly to this enum; do not renumber.
    ''' </summary>
    Public Enum ErrorUserSelect 'Returns one of these on a ErrorOptions.Error_Select call for the error type
        Error_Abort = 3 'These are the DialogResult values (so the values are not duplicated)
        Error_Retry = 4
        Error_Ignore = 5
    End Enum

    ''' <summary>
    ''' No member has value 0, so an unassigned field holds no named severity.
    ''' </summary>
    Public Enum ErrorSeverityENUM
        Error_Warning = 1 'Shows Warning icon, tries to continue program operation, optionally will return an exit code, and writes to the logs
        Error_Standard = 2 'Showns the Error icon, tries to continue program operation, optionally will return an exit code, and writes to the logs
        Error_RunTime = 3 'Shows Error Icon and terminates the program!
        Error_Critical = 4 'Shows Error Icon and terminates the program!
        Error_Unspecified = 5 'Determines the error type by the type of error
    End Enum

    Public Const ERROR_LOG_FILE_EXTENSION As String = "_ErrorLog.txt"
    Public Const ERROR_LOG_DELIMITER As String = "|" 'This must always be pipe "|" else parsing reports will break!

    Public Shared Function GetDefaultLogFileName() As String
        ' Always returns Nothing, so callers must supply their own log file name.
        Return Nothing
    End Function
End Class
Public Class InterfaceLanguage
    Public Enum ControlLanguage
        USEnglish
        UKEnglish
        French
        German
        Italian
        Spanish
    End Enum

    Sub New()
    End Sub
End Class
End Namespace
