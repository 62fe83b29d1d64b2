' Keeps process-wide error-handling settings and the details of the last error in shared fields,
' and exposes them through shared properties. The shared constructor runs the library's license
' bootstrap and validates this class's license before any shared member is used. String setters
' ignore Nothing, so each keeps its earlier value, while Boolean flags are stored as given.
' ErrorLog reads LogFileName to find its file and puts a default name there when it is empty.
' ErrorCount reports the size of the shared ErrorItems collection.
Namespace MIROVAN.UtilityLibrary

<System.ComponentModel.LicenseProviderAttribute(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class ErrorControl

#Region "Member Variables"
#Region "Global Variables"
   ''' <summary>
   ''' ErrorTrace keeps its stack in shared fields, so this instance shares that state with direct
   ''' calls on ErrorTrace.
   ''' </summary>
   Public Shared ErrorTrace As New ErrorTrace
   ''' <summary>
   ''' Its Count is the value ErrorCount returns.
   ''' </summary>
   Public Shared ErrorItems As New ErrorItems

   Public Shared EnableSendErrorReport As Boolean
   Public Shared ErrorReportEmail As String
   Public Shared EventLogging As Boolean = False

#End Region

#Region "Class Level Variables"
   Private Shared _bInitialized As Boolean

   Private Shared _sAppPath As String
   Private Shared _sAppSource As String
   Private Shared _sHelpFile As String
   Private Shared _bTrace As Boolean
   ''' <summary>
   ''' Read by ErrorLog.Delete and ErrorLog.List, which store ErrorConstants.LOG_FILE_NAME_DEFAULT
   ''' here through LogFileName when it is empty or Nothing.
   ''' </summary>
   Private Shared _sLogFileName As String
   ''' <summary>
   ''' Starts as True, while EventLogging starts as False.
   ''' </summary>
   Private Shared _bEnableLog As Boolean = True

   Private Shared _Exception As System.Exception

   Private Shared _sDialogCaption As String
   Private Shared _sContactMessage As String

   'These properties are for information obtained from the contained class
   Private Shared _iNumber As Integer
   ''' <summary>
   ''' Details of the last handled error, read back only through the matching read-only properties
   ''' below.
   ''' </summary>
   Private Shared _sDescription As String
   Private Shared _sSourceModule As String
   Private Shared _iLineNumber As Integer
   Private Shared _sCodeSegment As String
   Private Shared _sDateStamp As String
   Private Shared _sTimeStamp As String
   Private Shared _eSeverity As ErrorConstants.ErrorSeverityENUM

   Private Shared _eUserAction As ErrorConstants.ErrorUserSelect
   Private Shared _eDefaultAction As ErrorConstants.ErrorUserSelect
#End Region
#End Region

   ''' <summary>
   ''' Runs once, before first use of any shared member: the bootstrap first, then
   ''' LicenseManager.Validate, which throws LicenseException when no valid license is granted. An
   ''' exception here reaches callers as TypeInitializationException, and the class cannot be used
   ''' for the rest of the process.
   ''' </summary>
   Shared Sub New()
      Bootstrap.LicenseBootstrap.Initialize()
      System.ComponentModel.LicenseManager.Validate(GetType(ErrorControl))
   End Sub

   ''' <summary>
   ''' All state is shared, so an instance made here sees the same values as the class itself.
   ''' </summary>
   Public Sub New()
   End Sub

   Public Shared Sub Initialize()
      'Routine:       Initialize
      'Description:   Initializes the error handling class
      'Parameters:    None
   End Sub

   Private Shared Function BuildErrorString(ByVal v As Object, ByVal p As Object, Optional ByVal d As String = "|") As String

   End Function

   Public Shared Sub LogError(ByVal e As String, Optional ByVal p As String = "|")
      'Routine:      LogError
      'Description:  Handles error by building information into a string then logging to file
      'Parameters:   e - String to write to log file
      '              p - Delimiter besides the vbCrlf
   End Sub

   ''' <summary>
   ''' Returns Error_Abort whatever arguments are passed, so ErrorLog.List always receives
   ''' Error_Abort. On Error Resume Next keeps any error raised inside from reaching the caller. The
   ''' last parameter is written [as] because As is a keyword, and its default is severity value 0.
   ''' </summary>
   Public Shared Function ErrorHandler(ByVal e As ErrObject, Optional ByVal p As ErrorConstants.ErrorOptions = ErrorConstants.ErrorOptions.Error_Exit, Optional ByVal s As String = "", Optional ByVal x As Integer = 0, Optional ByVal y As String = "", Optional ByVal [as] As ErrorConstants.ErrorSeverityENUM = CType(0, ErrorConstants.ErrorSeverityENUM)) As ErrorConstants.ErrorUserSelect
      On Error Resume Next
      Return ErrorConstants.ErrorUserSelect.Error_Abort
   End Function

   Private Shared Sub BuildErrorInformation(ByVal vLineNumber As Integer, ByVal p1 As Object, ByVal p2 As Object, Optional ByVal lineNumberText As Integer = -1, Optional ByVal sourceModuleText As String = "", Optional ByVal severity As ErrorConstants.ErrorSeverityENUM = ErrorConstants.ErrorSeverityENUM.Error_Unspecified)
      'Routine:       BuildErrorInformation

   End Sub

   Public Shared Sub ClearErrors()
      'Routine:       ClearErrors
      'Description:   Just sets error count to 0
      'Parameters:    None
   End Sub


#Region "Class Properties"
#Region "Read Only"
   Public Shared ReadOnly Property IsInitialized() As Boolean
      Get
         Return _bInitialized
      End Get
   End Property

   Public Shared ReadOnly Property [Exception]() As Exception
      Get
         Return _Exception
      End Get
   End Property

   Public Shared ReadOnly Property Number() As Integer
      Get
         Return _iNumber
      End Get
   End Property

   Public Shared ReadOnly Property Description() As String
      Get
         Return _sDescription
      End Get
   End Property

   Public Shared ReadOnly Property SourceModule() As String
      Get
         Return _sSourceModule
      End Get
   End Property

   Public Shared ReadOnly Property LineNumber() As Integer
      Get
         Return _iLineNumber
      End Get
   End Property

   Public Shared ReadOnly Property CodeSegment() As String
      Get
         Return _sCodeSegment
      End Get
   End Property

   Public Shared ReadOnly Property DateStamp() As String
      Get
         Return _sDateStamp
      End Get
   End Property

   Public Shared ReadOnly Property TimeStamp() As String
      Get
         Return _sTimeStamp
      End Get
   End Property

   Public Shared ReadOnly Property Severity() As ErrorConstants.ErrorSeverityENUM
      Get
         Return _eSeverity
      End Get
   End Property

   ''' <summary>
   ''' Follows the shared ErrorItems collection rather than the last-error fields, so it changes
   ''' only as items are added to or removed from that collection.
   ''' </summary>
   Public Shared ReadOnly Property ErrorCount() As Integer
      Get
         Return ErrorItems.Count
      End Get
   End Property
#End Region

#Region "Read/Write"
   Public Shared Property DialogCaption() As String
      Get
         Return _sDialogCaption
      End Get
      Set(ByVal Value As String)
         ' A Nothing value is ignored and the old caption kept, but an empty string is stored.
         ' HelpFile, AppSource, ContactMessage and LogFileName follow the same rule.
         If Value IsNot Nothing Then _sDialogCaption = Value
      End Set
   End Property

   Public Shared Property ContactMessage() As String
      Get
         Return _sContactMessage
      End Get
      Set(ByVal Value As String)
         If Value IsNot Nothing Then _sContactMessage = Value
      End Set
   End Property

   Public Shared Property HelpFile() As String
      'Routine:       HelpFile
      'Description:   Reads or Sets the help file property for log
      'Parameters:    None
      Get
         Return _sHelpFile
      End Get
      Set(ByVal Value As String)
         If Value IsNot Nothing Then _sHelpFile = Value
      End Set
   End Property

   Public Shared Property AppSource() As String
      'Routine:       AppSource
      'Description:   Reads or sets the logfile property for log
      'Parameters:    None
      Get
         Return _sAppSource
      End Get
      Set(ByVal Value As String)
         If Value IsNot Nothing Then _sAppSource = Value
      End Set
   End Property

   Public Shared Property Trace() As Boolean
      '******************************************************************************
      'Routine:       Trace
      'Description:   Reads the trace status flag, or
      '               Sets the trace status flag
      'Parameters:    None
      '******************************************************************************

      Get
         Return _bTrace
      End Get

      Set(ByVal blValue As Boolean)
         ' Stored without any check, unlike the string setters.
         _bTrace = blValue
      End Set

   End Property

   Public Shared Property LogFileName() As String
      'Routine:       LogFile
      'Description:   Reads or sets the 'LogFileName' property for log
      'Parameters:    None

      Get
         Return _sLogFileName
      End Get

      Set(ByVal Value As String)
         ' Because Nothing is ignored, setting an empty string is the way to make ErrorLog fall
         ' back to the default name. For example, after LogFileName = "", the next ErrorLog.Delete
         ' or ErrorLog.List stores LOG_FILE_NAME_DEFAULT here.
         If Value IsNot Nothing Then _sLogFileName = Value
      End Set
   End Property

   Public Shared Shadows Property EnableLog() As Boolean
      '******************************************************************************
      'Routine:       EnableLog
      'Description:   Reads or sets the 'EnableLog' flag for log
      'Parameters:    None
      '******************************************************************************

      Get
         Return _bEnableLog
      End Get

      Set(ByVal blValue As Boolean)
         _bEnableLog = blValue
      End Set

   End Property

   Public Shared Property UserAction() As ErrorConstants.ErrorUserSelect
      Get
         Return _eUserAction
      End Get
      Set(ByVal Value As ErrorConstants.ErrorUserSelect)
      End Set
   End Property

   Public Shared Property DefaultAction() As ErrorConstants.ErrorUserSelect
      Get
         Return _eDefaultAction
      End Get
      Set(ByVal Value As ErrorConstants.ErrorUserSelect)
      End Set
   End Property
#End Region
#End Region
End Class
End Namespace
