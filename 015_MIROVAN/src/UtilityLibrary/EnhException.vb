Namespace UtilityLibrary
''' <summary>
''' The enhanced exception constants and custom exception class used throughout
''' the application.  This class allows developers a singular concept for 
''' the display of exceptions as well as their logging.  A plain "UnExpected"
''' exception can be trapped and then thrown as a specific type of 
''' "EnhException" as intended by the developer.  Because there are
''' multiple constructors these can be used in a flexible way to provide additional
''' information pertaining to the actual exception that was thrown.  When transformed
''' to a standard string the specific information about the exception 
''' as well as a user defined description and inner exception if available
''' is included as well.  The class can log events and errors to either
''' a specific log file name or default of yyyyMMdd_Eventlog.txt 
''' or yyyymmdd_errorlog.txt to the general application location.  This can
''' also be over-ridden using the logging class in the Yankee project.
''' </summary>
''' <remarks></remarks>
Public Class EnhException
    Inherits Exception

#Region "Member Definitions"
    ''' <summary>
    ''' Stays 0 when an overload without an error constant is used; 0 is not a member of
    ''' ExErrorConstants because all named values are negative.
    ''' </summary>
    Private _errorConstant As ExErrorConstants
    ''' <summary>
    ''' Nothing unless one of the overloads taking an ErrObject was used.
    ''' </summary>
    Private _errObj As ErrObject
    Private _sourceModuleName As String
    ''' <summary>
    ''' No constructor writes this field; the description argument goes to the base Message instead,
    ''' so Description is Nothing until assigned.
    ''' </summary>
    Private _description As String
#End Region

#Region "Enums"
    ''' <summary>
    ''' Only the first member has an explicit value and each later one is one higher, so
    ''' LicensingError is -2147221502 and SearchError is -2147221478. Inserting or reordering
    ''' members changes every later number, which breaks any numeric code that is stored or
    ''' compared.
    ''' </summary>
    Public Enum ExErrorConstants As Int32
        InitializationError = -2147221503
        LicensingError
        UnexpectedError
        UnknownError
        LockError
        RecordLocked
        AddNewError
        SaveError
        NotFound
        UpdateError
        NumberError
        LoadError
        Already_Exists
        ConnectionError
        DeleteError
        RefreshError
        SetDataError
        GetDataError
        FetchError
        ExistsError
        SynchronizeError
        ParseError
        WriteError
        DownloadError
        ReadError
        SearchError
    End Enum
#End Region

#Region "Error Logging"

    ''' <summary>
    ''' Indicates whether to log events by default
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Property EventLogging() As Boolean = False

    ''' <summary>
    ''' Indicates whether to log errors by default
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Property ErrorLogging() As Boolean = False

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="description">The Description of the Exception</param>
    ''' <param name="innerEx">The inner Exception</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal description As String, ByVal innerEx As Exception)
        ' Defaults to UnexpectedError and leaves SourceModule Nothing.
        Me.New(ExErrorConstants.UnexpectedError, description, innerEx)
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="ErrorConstant">The Error Constant to Use</param>
    ''' <param name="description">The Description of the Exception</param>
    ''' <param name="innerEx">The inner Exception</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ErrorConstant As ExErrorConstants, ByVal description As String, ByVal innerEx As Exception)
        ' Passes Nothing as the source module, so the four-argument overload below handles the
        ' rest.
        Me.New(ErrorConstant, description, Nothing, innerEx)
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="ErrorConstant">The Error Constant to Use</param>
    ''' <param name="description">The Description of the Exception</param>
    ''' <param name="sourceModuleName">The Source Module in which the Exception was Thrown</param>
    ''' <param name="innerEx">The inner Exception that Generated this Exception</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ErrorConstant As ExErrorConstants, ByVal description As String, ByVal sourceModuleName As String, ByVal innerEx As Exception)
        ' The chained constructor does not set the error constant, so it is assigned here
        ' afterwards; without this line it stays 0.
        Me.New(description, sourceModuleName, innerEx)
        Me._errorConstant = ErrorConstant
    End Sub

    ''' <summary>
    ''' Constructor - use the base class description if you want the text from innerEx
    ''' </summary>
    ''' <param name="description">The Description of the Exception</param>
    ''' <param name="sourceModuleName">The Source Module Name in Which the Exception Occurred</param>
    ''' <param name="innerEx">The inner exception that Generated this Exception</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal description As String, ByVal sourceModuleName As String, ByVal innerEx As Exception)
        ' The description becomes the base Message and innerEx becomes InnerException; every other
        ' constructor ends up here.
        MyBase.New(description, innerEx)
        Me._sourceModuleName = sourceModuleName
    End Sub

    ''' <summary>
    ''' Constructor - use the base class description if you want the text from innerEx
    ''' </summary>
    ''' <param name="ErrorConstant">The Error Constant to use</param>
    ''' <param name="description">The Description of the Exception</param>
    ''' <param name="sourceModuleName">The Source Module Name in which the Exception Occurred</param>
    ''' <param name="innerEx">The Inner Exception</param>
    ''' <param name="errOb">An Error Object (Usually from a VB6 Component)</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ErrorConstant As ExErrorConstants, ByVal description As String, ByVal sourceModuleName As String, ByVal innerEx As Exception, ByVal errOb As ErrObject)
        ' Chains to the overload that stores errOb, then sets the constant, which that overload
        ' leaves untouched.
        Me.New(description, sourceModuleName, innerEx, errOb)

        Me._errorConstant = ErrorConstant
    End Sub

    ''' <summary>
    ''' Constructor - use the base class description if you want the text from innerEx
    ''' </summary>
    ''' <param name="description">The Description of the Exception</param>
    ''' <param name="sourceModuleName">The Source Module Name</param>
    ''' <param name="innerEx">The Inner Exception</param>
    ''' <param name="errOb">An Error Object (Usually from a VB6 Component)</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal description As String, ByVal sourceModuleName As String, ByVal innerEx As Exception, ByVal errOb As ErrObject)
        Me.New(description, sourceModuleName, innerEx)
        ' Exposed only through the read-only ErrorObject property.
        Me._errObj = errOb
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="ErrorConstant">The Error Constant to Use</param>
    ''' <param name="description">The Description of the Exception</param>
    ''' <param name="sourceModuleName">The Source Module in Which the Exception Occurred</param>
    ''' <param name="ErrorMessage">An additional Error Message to Append to the Exception</param>
    ''' <param name="innerEx">The Inner Exception</param>
    ''' <param name="errOb">An Error Object (Usually from a legacy VB6 Component)</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ErrorConstant As ExErrorConstants, ByVal description As String, ByVal sourceModuleName As String, ByVal ErrorMessage As String, ByVal innerEx As Exception, ByVal errOb As ErrObject)
        ' Chains through the overload that stores errOb; the error constant is assigned after it
        ' returns.
        Me.New(If(String.IsNullOrEmpty(ErrorMessage), description, description & " " & ErrorMessage), sourceModuleName, innerEx, errOb)
        Me._errorConstant = ErrorConstant
    End Sub

    ''' <summary>
    ''' Constructor - use the base class description if you want the text from innerEx
    ''' </summary>
    ''' <param name="description">The Description of the Exception</param>
    ''' <param name="sourceModuleName">The Source Module Name in Which the Exception Occurred</param>
    ''' <param name="ErrorMessage">Any User Defined Error Message</param>
    ''' <param name="innerEx">The Inner Exception</param>
    ''' <param name="errOb">An Error Object (Usually from a legacy VB6 Component)</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal description As String, ByVal sourceModuleName As String, ByVal ErrorMessage As String, ByVal innerEx As Exception, ByVal errOb As ErrObject)
        Me.New(If(String.IsNullOrEmpty(ErrorMessage), description, description & " " & ErrorMessage), sourceModuleName, innerEx)
        Me._errObj = errOb
    End Sub

    ''' <summary>
    ''' Constructor - use the base class description if you want the text from innerEx
    ''' </summary>
    ''' <param name="ErrorConstant">The Error Constant to Use</param>
    ''' <param name="description">The Description of the Exception</param>
    ''' <param name="sourceModuleName">The Source Module Name in Which the Exception Occurred</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal ErrorConstant As ExErrorConstants, ByVal description As String, ByVal sourceModuleName As String)
        ' Resolves to the four-argument overload that starts with an ExErrorConstants, so
        ' InnerException is Nothing.
        Me.New(ErrorConstant, description, sourceModuleName, Nothing)
    End Sub

    ''' <summary>
    ''' Constructor
    ''' </summary>
    ''' <param name="description">The Description of the Exception</param>
    ''' <param name="sourceModuleName">The Source Module Name in Which the Exception Occurred</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal description As String, ByVal sourceModuleName As String)
        ' Same as the overload above with UnexpectedError as the constant, so callers without a
        ' specific category still get a non-zero code.
        Me.New(ExErrorConstants.UnexpectedError, description, sourceModuleName, Nothing)
    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' The error constant specifies the specific type of error going on in the application
    ''' </summary>
    ''' <value>ExErrorConstants</value>
    ''' <returns>ExErrorConstants</returns>
    ''' <remarks></remarks>
    Public Property ErrorConstant() As ExErrorConstants
        Get
            Return Me._errorConstant
        End Get
        Set(ByVal value As ExErrorConstants)
            Me._errorConstant = value
        End Set
    End Property

    ''' <summary>
    ''' The Source Module in which the error occurred SourceClass.SourceProcedure (When Not Logging Errors)
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks>When not using logs the default location displayed on an Error Dialog is in the format SourceClass.SourceProcedure</remarks>
    Public Property SourceModule() As [String]
        Get
            Return Me._sourceModuleName
        End Get
        Set(ByVal value As String)
            Me._sourceModuleName = value
        End Set
    End Property

    ''' <summary>
    ''' The user defined description of the Exception.
    ''' </summary>
    ''' <value>String</value>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Shadows Property Description() As [String]
        Get
            ' Independent of Message: reading this never falls back to the description text given
            ' to the constructor.
            Return Me._description
        End Get
        Set(ByVal value As String)
            Me._description = value
        End Set
    End Property

    ''' <summary>
    ''' The Error Object (Usually from a legacy VB6 Component)
    ''' </summary>
    ''' <value>ErrObject</value>
    ''' <returns>ErrObject</returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ErrorObject() As ErrObject
        Get
            ' No setter, so the ErrObject is fixed once the constructor has run.
            Return Me._errObj
        End Get
    End Property
#End Region

End Class
End Namespace
