' Defines an exception type whose constructors, depending on the overload, record the error as one
' delimited line sent to the trace listeners and appended to a log file in the temp folder. A
' second class holds the error enums and the constants that the logging uses. Every logging
' constructor ends in the four-argument WriteToErrorFile, which takes its delimiter from
' ErrorConstants and its path from ErrorFile. The shared switches EventLogging and ErrorLogging
' apply process-wide, so changing one affects every later EnhException. The log line is written
' while the exception is being constructed, before anything throws it.
Imports MIROVAN.DataReportEngine.Files
Imports System

Namespace DataReportEngine
Public Class EnhException
    Inherits Exception
    ''' <summary>
    ''' Codes rise by one from InitializationError to SearchError, and the chosen member is logged
    ''' as its Integer value.
    ''' </summary>
    Public Enum ExErrorConstants
        InitializationError = -2147221503
        LicensingError = -2147221502
        UnexpectedError = -2147221501
        UnknownError = -2147221500
        LockError = -2147221499
        RecordLocked = -2147221498
        AddNewError = -2147221497
        SaveError = -2147221496
        NotFound = -2147221495
        UpdateError = -2147221494
        NumberError = -2147221493
        LoadError = -2147221492
        Already_Exists = -2147221491
        ConnectionError = -2147221490
        DeleteError = -2147221489
        RefreshError = -2147221488
        SetDataError = -2147221487
        GetDataError = -2147221486
        FetchError = -2147221485
        ExistsError = -2147221484
        SynchronizeError = -2147221483
        ParseError = -2147221482
        WriteError = -2147221481
        DownloadError = -2147221480
        ReadError = -2147221479
        SearchError = -2147221478
    End Enum

#Region "Properties"
    Private _ErrorConstant As ExErrorConstants
    ''' <summary>
    ''' Shared by all instances; when False, no constructor produces Trace.TraceError output.
    ''' </summary>
    Public Shared Property EventLogging As Boolean = True
    ''' <summary>
    ''' Shared by all instances; when False, the log file is neither created nor appended to.
    ''' </summary>
    Public Shared Property ErrorLogging As Boolean = True
    Public Property ErrorConstant As ExErrorConstants
        Get
            Return _ErrorConstant
        End Get
        Set(value As ExErrorConstants)
            _ErrorConstant = value
        End Set
    End Property

    ''' <summary>
    ''' Set only by the constructors that take an ErrObject; otherwise it stays Nothing.
    ''' </summary>
    Private _ErrorObj As ErrObject
    Private _Module As String
    Public Property SourceModule As String
        Get
            Return _Module
        End Get
        Set(value As String)
            _Module = value
        End Set
    End Property
    Private _Description As String
    Public Property Description As String
        Get
            Return _Description
        End Get
        Set(value As String)
            _Description = value
        End Set
    End Property


    Public ReadOnly Property ErrorObject() As ErrObject
        Get
            Return (_ErrorObj)
        End Get
    End Property

#End Region

#Region "Error File"
    ''' <summary>
    ''' The file the engine's exceptions are logged to: one line per error with the time, the
    ''' error code, the module and the message (and the inner exception's message).
    ''' </summary>
    Public Shared ReadOnly Property ErrorFile As String
        Get
            ' With the extension constant, the file is MIROVAN.DataReportEngine_ErrorLog.txt in
            ' the temp folder, so every instance that resolves the same temp folder appends to one
            ' file.
            Return IO.Path.Combine(IO.Path.GetTempPath(), "MIROVAN.DataReportEngine" & ErrorConstants.ERROR_LOG_FILE_EXTENSION)
        End Get
    End Property

    ''' <summary>
    ''' The exception's own message fills the message field, so with a non-null ex the same text
    ''' appears both there and in the inner-message field.
    ''' </summary>
    Private Shared Sub WriteToErrorFile(ByVal code As Integer, ByVal ModuleName As String, ByVal ex As Exception)
        WriteToErrorFile(code, ModuleName, If(ex Is Nothing, String.Empty, ex.Message), ex)
    End Sub

    Private Shared Sub WriteToErrorFile(ByVal ModuleName As String, ByVal msg As String)
        ' Logs with code 0 and no inner exception: for module Loader and message Bad row, the
        ' fields are the time, 0, Loader, Bad row, and an empty last field after a trailing
        ' delimiter.
        WriteToErrorFile(0, ModuleName, msg, Nothing)
    End Sub

    ''' <summary>
    ''' Writes the error to the trace listeners (EventLogging) and appends it to the error file
    ''' (ErrorLogging).
    ''' </summary>
    Private Shared Sub WriteToErrorFile(ByVal code As Integer, ByVal ModuleName As String, ByVal msg As String, Optional ByVal ex As Exception = Nothing)
        Dim separator As String = ErrorConstants.ERROR_LOG_DELIMITER
        ' Fields in order are the local time in sortable "s" form, the code, the module, the
        ' message and the inner exception's message (empty without one).
        Dim line As String = String.Join(separator, Date.Now.ToString("s"), code.ToString(), ModuleName, msg, If(ex Is Nothing, String.Empty, ex.Message))
        If EventLogging Then Trace.TraceError(line)
        ' Line breaks are turned into spaces only for the file, which keeps one record per line
        ' there while the trace keeps them; AppendAllText creates the file on first use, and any
        ' I/O exception it raises leaves the calling constructor.
        If ErrorLogging Then IO.File.AppendAllText(ErrorFile, line.Replace(vbCrLf, " ").Replace(vbLf, " ") & Environment.NewLine)
    End Sub
#End Region


    ''' <summary>
    ''' Sets only the message and inner exception; nothing is logged.
    ''' </summary>
    Sub New(ByVal msg As String, ByVal ex As Exception)
        MyBase.New(msg, ex)
    End Sub
    Public Sub New(ByVal e As ExErrorConstants, ByVal ModuleName As String, ByVal ex As Exception)
        ' Here the module name becomes the exception's Message, while the log's message field
        ' comes from ex.Message.
        MyBase.New(ModuleName, ex)
        WriteToErrorFile(e, ModuleName, ex)
    End Sub
    Public Sub New(ByVal e As ExErrorConstants, ByVal ModuleName As String, ByVal msg As String, ByVal ex As Exception)
        MyBase.New(msg, ex)
        WriteToErrorFile(e, ModuleName, msg, ex)
    End Sub
    ''' <summary>
    ''' Takes a module name but, like the two-argument constructor, does not log.
    ''' </summary>
    Public Sub New(ByVal ModuleName As String, ByVal msg As String, ByVal ex As Exception)
        MyBase.New(msg, ex)

    End Sub

    Public Sub New(ByVal e As ExErrorConstants, ByVal ModuleName As String, ByVal msg As String, ByVal EX As Exception, ByVal Err As ErrObject)
        MyBase.New(msg, EX)
        _ErrorObj = Err
        WriteToErrorFile(e, ModuleName, msg, EX)

    End Sub
    Public Sub New(ByVal ModuleName As String, ByVal msg As String, ByVal ex As Exception, ByVal Err As ErrObject)
        MyBase.New(msg, ex)
        _ErrorObj = Err
        ' Without an error constant, the logged code is the HRESULT the runtime maps from the
        ' inner exception.
        WriteToErrorFile(Runtime.InteropServices.Marshal.GetHRForException(ex), ModuleName, msg, ex)

    End Sub
    Public Sub New(ByVal e As ExErrorConstants, ByVal ModuleName As String, ByVal msg As String, ByVal Ex2Add As String, ByVal Ex As Exception, ByVal Err As ErrObject)
        MyBase.New(msg, Ex)
        _ErrorObj = Err
        ' The extra text is logged after a line break, which becomes a space in the file but stays
        ' in the trace; the exception's Message is msg alone.
        WriteToErrorFile(e, ModuleName, msg & Environment.NewLine & Ex2Add, Ex)

    End Sub
    Public Sub New(ByVal ModuleName As String, ByVal msg As String, ByVal Ex2Add As String, ByVal ex As Exception, ByVal err As ErrObject)
        MyBase.New(msg, ex)
        _ErrorObj = err
        WriteToErrorFile(Runtime.InteropServices.Marshal.GetHRForException(ex), ModuleName, msg & Environment.NewLine & Ex2Add, ex)

    End Sub
    Public Sub New(ByVal e As ExErrorConstants, ByVal ModuleName As String, ByVal msg As String)
        ' Logs with no inner exception, so the last field is empty.
        MyBase.New(msg)
        WriteToErrorFile(e, ModuleName, msg)
    End Sub
    Public Sub New(ByVal ModuleName As String, ByVal msg As String)
        MyBase.New(msg)
        WriteToErrorFile(ModuleName, msg)
    End Sub

End Class

''' <summary>
''' ErrorUserSelect reuses the VB message-box result values, so a dialog result can be cast straight
''' to it.
''' </summary>
Public Class ErrorConstants
    Public Enum ErrorUserSelect
        Error_Ignore = vbIgnore
        Error_Retry = vbRetry
        Error_Abort = vbAbort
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

    ''' <summary>
    ''' Separates the fields of each line built by WriteToErrorFile.
    ''' </summary>
    Public Const ERROR_LOG_DELIMITER As String = "|"
    ''' <summary>
    ''' Added to the fixed base name in ErrorFile to form the log file name.
    ''' </summary>
    Public Const ERROR_LOG_FILE_EXTENSION As String = "_ErrorLog.txt"
    Public Shared Function GetDefaultLogFileName() As String

    End Function

End Class

End Namespace
