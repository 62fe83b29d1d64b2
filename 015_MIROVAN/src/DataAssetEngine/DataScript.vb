' Holds the settings for running an external script or process as properties that a property grid
' can show and edit and that XML serialization can store. The settings are a script file or
' embedded text with its type extension, arguments, working directory, a Before/After execution
' setting, a wait flag, credentials, security flags and window style. Category, Description,
' DisplayName, Editor and TypeConverter attributes decide how each value is grouped, labelled and
' edited in the grid. The Type property takes its drop-down from DataScriptFileExtensionsList,
' whose choices come from a shared array that must be assigned before the grid opens. Option
' Compare Text makes string comparisons with =, <> and Like in this file case-insensitive.
Option Compare Text

#Region "Imports"
#Region "System"
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
#End Region
#Region "Engine"
Imports MIROVAN.DataEngine
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataEngine.[Interface]
Imports MIROVAN.DataEngine.Validation
Imports MIROVAN.DataURIHelper
Imports MIROVAN.UtilityLibrary
#End Region
#End Region

Namespace DataAssetEngine
''' <summary>
''' Data Script Base Declarations Class. 
''' </summary>
''' <remarks>Declarations Class for Default Class used for Data Scripts.</remarks>
<Serializable()> _
Public Class DataScriptBase
    Inherits MIROVAN.DataEngine.Core.EngineClassBase

#Region "Definitions"
    ''' <summary>
    ''' Data Script Enumerations for when the Script is Executed
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum ExecuteWhens
        ''' <summary>
        ''' Before is 0, so a new instance, whose enum field starts at 0, reports Before until
        ''' ExecuteWhen is set.
        ''' </summary>
        Before = 0
        After = 1
    End Enum
    ''' <summary>
    ''' Flags lets the values combine bitwise: Shell Or User gives 3, and None (0) means neither.
    ''' Test a single bit with (Security And User) = User rather than with plain equality, because a
    ''' value of 3 compared with User is False.
    ''' </summary>
    <Flags()> _
    Public Enum ExecuteSecurity
        None = 0
        Shell = 1 ' Execute as Shell
        User = 2 ' Execute As Other User
    End Enum
#End Region

#Region "Declarations"
    ''' <summary>
    ''' The backing fields below start at their type defaults: False for Booleans, Nothing for
    ''' Strings and 0 for enums. A new script is therefore disabled and has no file, text or
    ''' arguments.
    ''' </summary>
    Private m_bolEnabled As Boolean
    <Category("Data Script")> _
    <Description("Enables or Disables the Data Script / Process Execution.")> _
    Public Property Enabled() As Boolean
        Get
            Return m_bolEnabled
        End Get
        Set(ByVal e As Boolean)
            m_bolEnabled = e
        End Set
    End Property

    Private m_bolEncrypted As Boolean
    <Category("Data Script")> _
    <Description("The Resource is Encrypted.")> _
    Public Property Encrypted() As Boolean
        Get
            Return m_bolEncrypted
        End Get
        Set(ByVal e As Boolean)
            m_bolEncrypted = e
        End Set
    End Property

    Private m_enuResourceSource As DataStore.ResourceSources
    <Category("Data Script")> _
    <Description("The Source of the Data Script / Process.")> _
    Public Property Source() As DataStore.ResourceSources
        Get
            Return m_enuResourceSource
        End Get
        Set(ByVal value As DataStore.ResourceSources)
            m_enuResourceSource = value
        End Set
    End Property

    Private m_strFilename As String
    ''' <summary>
    ''' The dialog filter is a list of label and pattern pairs separated by |, which gives four
    ''' entries here. A new file type needs both a label and a pattern appended, or every later pair
    ''' shifts out of step.
    ''' </summary>
    <Category("Data Script")> _
    <Description("The Location of the Data Script / Process File.")> _
    <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
    <FileDialogFilter("VBS files (*.vbs)|*.vbs|" & _
    "PY files (*.py)|*.py|" & _
    "Java files (*.jar)|*.jar|" & _
    "All files (*.*)|*.*")> _
    <DisplayName("Script File")> _
    Public Property File() As String
        Get
            Return m_strFilename
        End Get
        Set(ByVal value As String)
            m_strFilename = value
        End Set
    End Property

    Private m_strText As String
    <Category("Data Script")> _
    <Description("The Embedded Text Script.")> _
    <DisplayName("Script Text")> _
    <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property Text() As String
        Get
            Return m_strText
        End Get
        Set(ByVal value As String)
            m_strText = value
        End Set
    End Property

    Private m_strType As String
    ''' <summary>
    ''' The TypeConverter makes the grid offer only the strings in
    ''' DataScriptFileExtensionsList.ScriptFileExtensionTypesList, and because that list is
    ''' exclusive no other value can be typed there. Code and XML can still assign any string.
    ''' </summary>
    <Category("Data Script")> _
    <Description("The Embedded Script Type File Extension.")> _
    <DisplayName("Script Type")> _
    <TypeConverter(GetType(DataScriptFileExtensionsList))> _
    Public Property Type() As String
        Get
            Return m_strType
        End Get
        Set(ByVal value As String)
            m_strType = value
        End Set
    End Property

    Private m_strArguments As String
    <Category("Data Script")> _
    <Description("The Arguments of the Data Script / Process.")> _
    <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property Arguments() As String
        Get
            Return m_strArguments
        End Get
        Set(ByVal value As String)
            m_strArguments = value
        End Set
    End Property

    Private m_strWorkingDirectory As String
    <Category("Data Script")> _
    <Description("The Working Directory of the Data Script / Process.")> _
    <DisplayName("Working Directory")> _
    Public Property WorkingDirectory() As String
        Get
            Return m_strWorkingDirectory
        End Get
        Set(ByVal value As String)
            m_strWorkingDirectory = value
        End Set
    End Property

    Private m_intExecuteWhen As ExecuteWhens
    <Category("Data Script")> _
    <Description("When to Execute the Data Script / Process.")> _
    <DisplayName("Execute When")> _
    Public Property ExecuteWhen() As ExecuteWhens
        Get
            Return m_intExecuteWhen
        End Get
        Set(ByVal value As ExecuteWhens)
            m_intExecuteWhen = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to False until set.
    ''' </summary>
    Private m_bolExecuteWait As Boolean
    <Category("Data Script")> _
    <Description("Wait for Execution of the Data Script / Process.")> _
    <DisplayName("Execute Wait")> _
    Public Property ExecuteWait() As Boolean
        Get
            Return m_bolExecuteWait
        End Get
        Set(ByVal value As Boolean)
            m_bolExecuteWait = value
        End Set
    End Property

    Private m_bolLogoutDomain As Boolean

    Private m_strUsername As String
    <Category("Data Security")> _
    <Description("The User Name to be used when starting the Process.")> _
    <DisplayName("User Name")> _
    Public Property UserName() As String
        Get
            Return m_strUsername
        End Get
        Set(ByVal value As String)
            m_strUsername = value
        End Set
    End Property

    Private m_strPassword As String
    ''' <summary>
    ''' PasswordPropertyText masks the value in the grid, and XmlIgnore stops XmlSerializer from
    ''' writing it under this name. The password still reaches XML through PasswordString below.
    ''' </summary>
    <Category("Data Security")> _
    <Description("The Password to be used when starting the Process.")> _
    <PasswordPropertyText(True), XmlIgnore()> _
    Public Property Password() As String
        Get
            Return m_strPassword
        End Get
        Set(ByVal value As String)
            m_strPassword = value
        End Set
    End Property

    ''' <summary>
    ''' This property is hidden from the grid but not marked XmlIgnore, so as a public read/write
    ''' property it is the member XmlSerializer writes and reads for the password. Both accessors go
    ''' through Password, so the two names share m_strPassword.
    ''' </summary>
    <Browsable(False)> _
    Public Property PasswordString() As String
        Get
            Return Me.Password
        End Get
        Set(ByVal value As String)
            Me.Password = value
        End Set
    End Property

    Private m_strDomain As String
    <Category("Data Security")> _
    <Description("The Domain to be used when starting the Process.")> _
    Public Property Domain() As String
        Get
            Return m_strDomain
        End Get
        Set(ByVal value As String)
            m_strDomain = value
        End Set
    End Property

    Private m_intSecurity As ExecuteSecurity
    ''' <summary>
    ''' The flag editor lets several ExecuteSecurity bits be ticked at once. RefreshProperties.All
    ''' makes the grid re-read every property after a change, so the displayed value matches the
    ''' combined flags.
    ''' </summary>
    <Category("Data Security")> _
    <Description("The Security to be used when starting the Process. The Process can be started as Shell Execute and / or with User Credentials.")> _
    <Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property Security() As ExecuteSecurity
        Get
            Return m_intSecurity
        End Get
        Set(ByVal value As ExecuteSecurity)
            m_intSecurity = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults to ProcessWindowStyle.Normal, the enum's zero value.
    ''' </summary>
    Private m_intWindowStyle As Diagnostics.ProcessWindowStyle
    <DisplayName("Window Style")> _
    <Description("The Window Style for Data Script / Process.")> _
    <Category("Data Process")> _
    Public Property WindowStyle() As Diagnostics.ProcessWindowStyle
        Get
            Return m_intWindowStyle
        End Get
        Set(ByVal value As Diagnostics.ProcessWindowStyle)
            m_intWindowStyle = value
        End Set
    End Property

    ''' <summary>
    ''' Kept out of both XML and the grid; XmlSerializer would skip it anyway because it has no
    ''' setter.
    ''' </summary>
    <XmlIgnore(), Browsable(False)> _
    Public ReadOnly Property Cancelled() As Boolean
        Get
        End Get
    End Property

    Private m_strUnits As String
#End Region

#Region "Public Constructors"
    Public Sub New()
        MyBase.New()
    End Sub
#End Region

#Region "Methods"

#Region "Public Methods"
    ''' <summary>
    ''' Clears the Script or Process
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Clear()
    End Sub
    ''' <summary>
    ''' Start Data Script (Process)
    ''' </summary>
    ''' <param name="appDataStorePath">Application Data Store Path</param>
    ''' <param name="scriptFile">File.</param>
    ''' <remarks></remarks>
    Public Shared Function StartScript(ByVal appDataStorePath As String, ByVal scriptFile As DataScriptBase) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Cancels the Process.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Cancel()
    End Sub
    ''' <summary>
    ''' Returns the Script Token or Tag for the Script File
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ScriptToken() As String
        Return Nothing
    End Function
    ''' <summary>
    ''' This overloads the ScriptToken function above by parameter list, which VB allows even though
    ''' one is a Sub and the other a Function.
    ''' </summary>
    Private Sub ScriptToken(ByVal e As String)
    End Sub
    ''' <summary>
    ''' Returns the XML Serialization Value as a String.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        Return Nothing
    End Function
#End Region

#End Region

End Class
''' <summary>
''' Data Script File List Class New. 
''' </summary>
''' <remarks>Data Script File List Class.</remarks>
Public Class DataScriptFileExtensionsList
    Inherits StringConverter
#Region "Definitions"
    ''' <summary>
    ''' VBS is 0 and BAT is 4. The grid's drop-down is filled from the shared string array below,
    ''' not from this enum.
    ''' </summary>
    Public Enum ScriptFileExtensions
        VBS = 0
        PY = 1
        JAR = 2
        PHP = 3
        BAT = 4
    End Enum
#End Region

#Region "Declarations"
    ''' <summary>
    ''' Shared, so every converter instance and every grid sees the same array. It is Nothing until
    ''' assigned through ScriptFileExtensionTypesList, and assigning replaces the reference rather
    ''' than copying the elements.
    ''' </summary>
    Private Shared m_strScriptFileNames As String() = Nothing
    ''' <summary>
    ''' Data Script File Extensions List Collection
    ''' </summary>
    ''' <value>String() List</value>
    ''' <returns>String() List</returns>
    ''' <remarks></remarks>
    <XmlIgnore()> _
    Public Shared Property ScriptFileExtensionTypesList() As String()
        Get
            Return m_strScriptFileNames
        End Get
        Set(ByVal e As String())
            m_strScriptFileNames = e
        End Set
    End Property
#End Region

#Region "Methods"
    ''' <summary>
    ''' Gets Standard Values Drop-Down
    ''' </summary>
    ''' <param name="context">Context</param>
    ''' <returns>TypeConverter.StandardValuesCollection</returns>
    ''' <remarks></remarks>
    Public Overrides Function GetStandardValues(context As ITypeDescriptorContext) As TypeConverter.StandardValuesCollection
        ' Wraps the shared array at the moment the grid asks for values, so an array assigned
        ' before the drop-down opens is what the user sees.
        Return New TypeConverter.StandardValuesCollection(DataScriptFileExtensionsList.ScriptFileExtensionTypesList)
    End Function
    ''' <summary>
    ''' Gets Standard Values Supported Flag
    ''' </summary>
    ''' <param name="context">Context</param>
    ''' <returns>Standard Values Supported</returns>
    ''' <remarks></remarks>
    Public Overrides Function GetStandardValuesSupported(context As ITypeDescriptorContext) As Boolean
        ' True makes the grid show a drop-down for any property that uses this converter.
        Return True
    End Function
    ''' <summary>
    ''' Gets Standard Values Exclusive Flag
    ''' </summary>
    ''' <param name="context">Context</param>
    ''' <returns>Standard Values Exclusive</returns>
    ''' <remarks></remarks>
    Public Overrides Function GetStandardValuesExclusive(context As ITypeDescriptorContext) As Boolean
        ' True marks the list as the complete set of valid values, so the grid makes its text box
        ' read-only and only list entries can be picked.
        Return True
    End Function
    ''' <summary>
    ''' Set Script File Extensions Type List
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared Sub SetScriptFileExtensionTypesList()
    End Sub
#End Region

End Class

End Namespace
