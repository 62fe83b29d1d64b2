Namespace MIROVAN.UtilityLibrary
''' <summary>
''' LicenseManager.Validate in the shared constructor uses the provider named here to check this
''' type.
''' </summary>
<System.ComponentModel.LicenseProviderAttribute(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class ErrorItem
Inherits EngineClassBase

#Region "Member Variables"
   ''' <summary>
   ''' Every field starts at its type default: strings are Nothing, the integers are 0, and the
   ''' severity holds the enum's zero value until a setter runs.
   ''' </summary>
   Private _sAppSource As String
   Private _iNumber As Integer
   Private _sDescription As String
   Private _sSourceModule As String
   Private _iLineNumber As Integer
   Private _sCodeSegment As String
   ''' <summary>
   ''' Dates and times are kept as plain strings; nothing here formats or parses them, so their
   ''' layout is whatever the caller stores.
   ''' </summary>
   Private _sDateStamp As String
   Private _sTimeStamp As String
   Private _eSeverity As ErrorConstants.ErrorSeverityENUM
#End Region

   ''' <summary>
   ''' Runs once, before first use of the type. The bootstrap must come first so the provider is
   ''' ready to validate. If validation throws, every later use of the type fails with a
   ''' TypeInitializationException.
   ''' </summary>
   Shared Sub New()
      Bootstrap.LicenseBootstrap.Initialize()
      System.ComponentModel.LicenseManager.Validate(GetType(ErrorItem))
   End Sub

   ''' <summary>
   ''' Leaves all fields at their defaults; callers fill the item through the properties afterwards.
   ''' </summary>
   Public Sub New()
   End Sub

#Region "Class Properties"
   ''' <summary>
   ''' Each property reads or writes its field directly, with no validation, so Nothing or empty
   ''' strings are stored as given.
   ''' </summary>
   Public Property AppSource() As String
      Get
         Return _sAppSource
      End Get
      Set(ByVal Value As String)
         _sAppSource = Value
      End Set
   End Property

   ''' <summary>
   ''' Number has no range check, so negative values are kept as set.
   ''' </summary>
   Public Property Number() As Integer
      Get
         Return _iNumber
      End Get
      Set(ByVal Value As Integer)
         _iNumber = Value
      End Set
   End Property

   Public Property Description() As String
      Get
         Return _sDescription
      End Get
      Set(ByVal Value As String)
         _sDescription = Value
      End Set
   End Property

   Public Property SourceModule() As String
      Get
         Return _sSourceModule
      End Get
      Set(ByVal Value As String)
         _sSourceModule = Value
      End Set
   End Property

   ''' <summary>
   ''' A LineNumber of 0 looks the same whether it was set to 0 or never set.
   ''' </summary>
   Public Property LineNumber() As Integer
      Get
         Return _iLineNumber
      End Get
      Set(ByVal Value As Integer)
         _iLineNumber = Value
      End Set
   End Property

   Public Property CodeSegment() As String
      Get
         Return _sCodeSegment
      End Get
      Set(ByVal Value As String)
         _sCodeSegment = Value
      End Set
   End Property

   Public Property DateStamp() As String
      Get
         Return _sDateStamp
      End Get
      Set(ByVal Value As String)
         _sDateStamp = Value
      End Set
   End Property

   Public Property TimeStamp() As String
      Get
         Return _sTimeStamp
      End Get
      Set(ByVal Value As String)
         _sTimeStamp = Value
      End Set
   End Property

   ''' <summary>
   ''' The setter does not check that the value is a defined member of ErrorSeverityENUM.
   ''' </summary>
   Public Property Severity() As ErrorConstants.ErrorSeverityENUM
      Get
         Return _eSeverity
      End Get
      Set(ByVal Value As ErrorConstants.ErrorSeverityENUM)
         _eSeverity = Value
      End Set
   End Property
#End Region

End Class
End Namespace
