' Holds the serializable settings objects used by the data engine: a description of a script or
' process to launch, a type converter that offers script extensions to a property grid, shared
' encryption helpers, a query snapshot record, and a data source record. Every class runs a
' license check in its shared constructor before its first use. DataScriptBase uses
' DataScriptFileExtensionsList as the converter for its Type property. DataSourceBase copies its
' fields into and out of the inherited Items store through the row-item overrides, always after
' the base class has done its own part. Option Compare Text makes every = and <> string comparison
' here case-insensitive.
Option Compare Text

Imports System

Imports System.IO
Imports System.IO.Compression

Imports System.Environment
Imports System.Management
Imports System.Security

Imports System.ComponentModel
Imports System.ComponentModel.Design

Imports System.Drawing
Imports System.Drawing.Design

Imports System.Windows.Forms
Imports System.Windows.Forms.Design

Imports System.Xml.Serialization

Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataURIHelper
Imports FlagEnumUIEditor = MIROVAN.UtilityLibrary.FlagEnumUIEditor

#Region " Data Script Base "

''' <summary>
''' Carries the launch settings for one script or process: where it comes from, the file or the
''' embedded text with its extension, the arguments, the working directory, the timing, whether to
''' wait, the credentials and the window style. The back-reference to the owning execution plan is
''' not serialized, so it must be set again after loading, either through the constructor or through
''' the DataExecutionPlan property.
''' </summary>
<Serializable, _
LicenseProvider(GetType(MIROVAN.LicenseProvider))> _
Public Class DataScriptBase
    Inherits EngineClassBase
#Region " Public Enumerations "

    ''' <summary>
    ''' Before is 0, so a new or freshly deserialized script has ExecuteWhen = Before unless it is
    ''' set.
    ''' </summary>
    Public Enum ExecuteWhens
        Before
        After
    End Enum

    ''' <summary>
    ''' The implicit values are None = 0, Shell = 1 and User = 2, so choosing both flags in the
    ''' FlagEnumUIEditor stores 3 (Shell Or User). Test a single flag with And rather than =.
    ''' </summary>
    <Flags()> _
    Public Enum ExecuteSecurity
        None
        Shell
        User
    End Enum

#End Region
    Private _Cancelled As Boolean
    ''' <summary>
    ''' Defaults to False, so a new script stays disabled until Enabled is set.
    ''' </summary>
    Private _Enabled As Boolean
    '---------------
    ' Internal Data
    '---------------
    Private _Source As DataStore.ResourceSources
    Private _File As String
    Private _Text As String
    Private _Type As String
    Private _Arguments As String
    Private _WorkingDirectory As String

    Private _ExecuteWhen As ExecuteWhens
    ''' <summary>
    ''' Defaults to False, so the script does not wait unless this is set.
    ''' </summary>
    Private _ExecuteWait As Boolean

    Private _Encrypted As Boolean
    Private _SecurityUserName As String
    Private _SecurityPassword As String
    ''' <summary>
    ''' Holds a password that has been set but not yet moved into _SecurityPassword; only the
    ''' Encrypted setter moves it and empties it.
    ''' </summary>
    Private _SecurityPasswordString As String
    Private _SecurityDomain As String
    Private _SecurityExecution As ExecuteSecurity
    Private _WindowStyle As ProcessWindowStyle

    ''' <summary>
    ''' Runs once, before the first use of the type. If the license provider rejects the type,
    ''' LicenseManager.Validate throws, and from then on every use of the class fails with a
    ''' TypeInitializationException.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataScriptBase))
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' The script of the given execution plan.
    ''' </summary>
    Public Sub New(ByVal Plan As DataExecutionPlan)
        MyBase.New()
        ' Linking the plan here is the only way, besides the DataExecutionPlan setter, to give the
        ' script its owner.
        m_DataExecutionPlan = Plan
    End Sub

    ''' <summary>
    ''' NonSerialized keeps binary serialization from following the plan graph, and XmlIgnore on the
    ''' property does the same for XML. After either kind of load this field is Nothing.
    ''' </summary>
    <NonSerialized()> Private m_DataExecutionPlan As DataExecutionPlan

    ''' <summary>
    ''' The execution plan the script belongs to.
    ''' </summary>
    <Browsable(False), XmlIgnore()>
    Public Property DataExecutionPlan As DataExecutionPlan
        Get
            Return m_DataExecutionPlan
        End Get
        Set(value As DataExecutionPlan)
            m_DataExecutionPlan = value
        End Set
    End Property

#Region " Data Elements: Events, Methods and Properties "
    '-----------------------------
    ' Data Methods and Properties
    '-----------------------------
#Region " Data Methods "

    ''' <summary>
    ''' Checks the Operation Cancelled Flag.
    ''' </summary>
    <XmlIgnore()> _
    <Browsable(False)> _
    Public ReadOnly Property Cancelled() As Boolean
        Get
            ' No public setter exists, so only code inside this class can change _Cancelled. It
            ' starts as False.
            Cancelled = _Cancelled
        End Get
    End Property

    ''' <summary>
    ''' Resets the Data Objects Properties to their Default Values.
    ''' </summary>
    Public Sub Clear()

    End Sub

    ''' <summary>
    ''' Sets the Operation Cancelled Flag.
    ''' </summary>
    Public Sub Cancel()

    End Sub

#End Region
#Region " Data Properties "
    <Category("Data Script"), _
    Description("Enables or Disables the Data Script / Process Execution.")> _
    Public Property Enabled() As Boolean
        Get
            Enabled = _Enabled
        End Get
        Set(ByVal value As Boolean)
            _Enabled = value
        End Set
    End Property

    <Category("Data Script"), _
    Description("The Source of the Data Script / Process.")> _
    Public Property Source() As DataStore.ResourceSources
        Get
            Source = _Source
        End Get
        Set(ByVal value As DataStore.ResourceSources)
            _Source = value
        End Set
    End Property

    ''' <summary>
    ''' The filter string gives the file dialog four entries in pipe-separated label|pattern pairs,
    ''' and VBS is the first one offered.
    ''' </summary>
    <Category("Data Script"), _
    DisplayName("Script File"), _
    Description("The Location of the Data Script / Process File."), _
    Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), _
    FileDialogFilterAttribute("VBS files (*.vbs)|*.vbs|PY files (*.py)|*.py|Java files (*.jar)|*.jar|All files (*.*)|*.*")> _
    Public Property File() As String
        Get
            File = _File
        End Get
        Set(ByVal value As String)
            _File = value
        End Set
    End Property

    ''' <summary>
    ''' Text and File are separate fields. Setting one does not clear the other.
    ''' </summary>
    <Category("Data Script"), _
    DisplayName("Script Text"), _
    Description("The Embedded Text Script."), _
    Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property Text() As String
        Get
            Text = _Text
        End Get
        Set(ByVal value As String)
            _Text = value
        End Set
    End Property

    ''' <summary>
    ''' The converter's standard values are exclusive, so the property grid offers this as a
    ''' drop-down list and rejects typed entries that are not in the list.
    ''' </summary>
    <Category("Data Script"), _
    DisplayName("Script Type"), _
    Description("The Embedded Script Type File Extension."), _
    TypeConverter(GetType(DataScriptFileExtensionsList))> _
    Public Property [Type]() As String
        Get
            [Type] = _Type
        End Get
        Set(ByVal value As String)
            _Type = value
        End Set
    End Property

    <Category("Data Script"), _
    Description("The Arguments of the Data Script / Process."), _
    Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property Arguments() As String
        Get
            Arguments = _Arguments
        End Get
        Set(ByVal value As String)
            _Arguments = value
        End Set
    End Property

    <Category("Data Script"), _
    DisplayName("Working Directory"), _
    Description("The Working Directory of the Data Script / Process.")> _
    Public Property WorkingDirectory() As String
        Get
            WorkingDirectory = _WorkingDirectory
        End Get
        Set(ByVal value As String)
            _WorkingDirectory = value
        End Set
    End Property

    <Category("Data Script"), _
    DisplayName("Execute When"), _
    Description("When to Execute the Data Script / Process.")> _
    Public Property ExecuteWhen() As ExecuteWhens
        Get
            ExecuteWhen = _ExecuteWhen
        End Get
        Set(ByVal value As ExecuteWhens)
            _ExecuteWhen = value
        End Set
    End Property

    <Category("Data Script"), _
    DisplayName("Execute Wait"), _
    Description("Wait for Execution of the Data Script / Process.")> _
    Public Property ExecuteWait() As Boolean
        Get
            ExecuteWait = _ExecuteWait
        End Get
        Set(ByVal value As Boolean)
            _ExecuteWait = value
        End Set
    End Property

    <Category("Data Script"), _
    Description("The Resource is Encrypted.")> _
    Public Property Encrypted() As Boolean
        Get
            Encrypted = _Encrypted
        End Get
        Set(ByVal value As Boolean)
            ' The flag is stored first. The password handoff below runs on every assignment, even
            ' when the value does not change.
            _Encrypted = value
            ' Any assignment, True or False, moves a pending PasswordString into Password and
            ' then always empties PasswordString. With nothing pending, Password stays as it is.
            If _SecurityPasswordString <> String.Empty Then
                _SecurityPassword = _SecurityPasswordString
            End If
            _SecurityPasswordString = String.Empty

        End Set
    End Property

    <Category("Data Security"), _
    DisplayName("User Name"), _
    Description("The User Name to be used when starting the Process.")> _
    Public Property UserName() As String
        Get
            UserName = _SecurityUserName
        End Get
        Set(ByVal value As String)
            _SecurityUserName = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the password out of XML output, while PasswordString, which is hidden from
    ''' the grid, is still serialized. After an XML round trip the value therefore sits in
    ''' PasswordString, and it reaches Password only when Encrypted is next assigned.
    ''' </summary>
    <XmlIgnore()> _
    <Category("Data Security"), _
    Description("The Password to be used when starting the Process."), _
    PasswordPropertyText(True)> _
    Public Property Password() As String
        Get
            Password = _SecurityPassword
        End Get
        Set(ByVal value As String)
            _SecurityPassword = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property PasswordString() As String
        Get
            PasswordString = _SecurityPasswordString
        End Get
        Set(ByVal value As String)
            _SecurityPasswordString = value
        End Set
    End Property

    <Category("Data Security"), _
     Description("The Domain to be used when starting the Process.")> _
    Public Property Domain() As String
        Get
            Domain = _SecurityDomain
        End Get
        Set(ByVal value As String)
            _SecurityDomain = value
        End Set
    End Property

    ''' <summary>
    ''' RefreshProperties.All makes the property grid query every property again after this value
    ''' changes.
    ''' </summary>
    <Category("Data Security"), _
     Description("The Security to be used when starting the Process. The Process can be started as Shell Execute and / or with User Credentials."), _
     Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor)), _
     RefreshProperties(RefreshProperties.All)> _
    Public Property Security() As ExecuteSecurity
        Get
            Security = _SecurityExecution
        End Get
        Set(ByVal value As ExecuteSecurity)
            _SecurityExecution = value
        End Set
    End Property


    ''' <summary>
    ''' ProcessWindowStyle.Normal is 0, so Normal is what an unset script gets.
    ''' </summary>
    <Category("Data Process"), _
    DisplayName("Window Style"), _
    Description("The Window Style for Data Script / Process.")> _
    Public Property WindowStyle() As ProcessWindowStyle
        Get
            WindowStyle = _WindowStyle
        End Get
        Set(ByVal value As ProcessWindowStyle)
            _WindowStyle = value
        End Set
    End Property
#End Region
#End Region

    '------------------
    ' Private Methods
    '------------------
#Region " Private Data Methods "

    Private Function GetEnvironmentString() As String

    End Function

    Private Sub SetEnvironmentString(ByVal EnvironmentString As String)

    End Sub


#End Region

    '-----------------------
    ' Public Shared Methods
    '-----------------------
#Region " Public Shared Methods "

    ' Starts the Process.
    ''' <summary>
    ''' Starts a Data Script Process.
    ''' </summary>
    Public Shared Function StartScript(ByVal SessionString As String, _
    ByVal Script As DataScriptBase) As Boolean

    End Function

#End Region

    '-------------------------
    ' Public Override Methods
    '-------------------------
#Region " Public Override Data Methods "
    ''' <summary>
    ''' Returns the Data Class as a String.
    ''' </summary>
    Public Overrides Function ToString() As String

        ' Adds nothing of its own and returns whatever EngineClassBase produces.
        Return MyBase.ToString

    End Function

#End Region

End Class
#End Region

#Region " Data Script File Extensions List "

''' <summary>
''' A StringConverter that supplies the drop-down values for DataScriptBase.Type from one shared
''' string array.
''' </summary>
<LicenseProvider(GetType(MIROVAN.LicenseProvider))> _
Public Class DataScriptFileExtensionsList

    Inherits StringConverter

    Public Enum ScriptFileExtensions
        VBS
        PY
        JAR
        PHP
        BAT
    End Enum

    ''' <summary>
    ''' The license check comes first, so the list setup runs only when validation succeeds. A
    ''' failure here makes every later use of the converter throw.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(DataScriptFileExtensionsList))
        SetScriptFileExtensionTypesList()
    End Sub

    ''' <summary>
    ''' Shared, so every converter instance and every property that uses this converter sees the
    ''' same array. It stays Nothing until something assigns it.
    ''' </summary>
    <XmlIgnore()> Public Overloads Shared Property ScriptFileExtensionTypesList() As String()


    Public Overloads Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection

        ' Wraps the shared array as it is at call time, so changes to ScriptFileExtensionTypesList
        ' appear the next time the drop-down opens.
        Return New StandardValuesCollection(ScriptFileExtensionTypesList)

    End Function

    ' Overrides the GetStandardValuesSupported method of TypeConverter to indicate that this object 
    ' support a standard set of values that can be picked from a list.
    Public Overloads Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        ' You can change this return value based on the context..
        Return True
    End Function

    ' Override the GetStandardValuesExclusive 
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        ' True limits the grid to the listed values. A value such as "ps1" that is not in the
        ' array cannot be typed in.
        Return True
    End Function

    Public Overloads Shared Sub SetScriptFileExtensionTypesList()

    End Sub
End Class

#End Region


#Region " Data Security "

''' <summary>
''' Has no instance members. Its methods are Shared, and the shared constructor validates the
''' license on first use just as the other classes do.
''' </summary>
<LicenseProvider(GetType(MIROVAN.LicenseProvider))> _
Public Class DataSecurity

    Shared Sub New()
        LicenseManager.Validate(GetType(DataSecurity))
    End Sub

    Public Overloads Shared Function TryEncryptData(ByVal Source As String) As String

    End Function

    Public Overloads Shared Function TryDecryptData(ByVal Data As String) As String

    End Function

    Public Overloads Shared Function TryDecryptFile(ByVal Source As String, ByVal Destination As String) As Boolean

    End Function

    Public Overloads Shared Function TryEncryptFile(ByVal Source As String, ByVal Destination As String) As Boolean

    End Function

    ''' <summary>
    ''' Encrypts a Byte Array.
    ''' </summary>
    Public Overloads Shared Function EncryptBytes(ByVal Source As Byte(), ByVal Password As String) As Byte()

    End Function

    ''' <summary>
    ''' Encrypts a String.
    ''' </summary>
    Public Overloads Shared Function EncryptString(ByVal Source As String, ByVal Password As String) As String

    End Function

End Class

#End Region

#Region " Data Snapshot "

''' <summary>
''' Records the command that produced a result, the result as XML together with its XSD schema, and
''' a date stamp.
''' </summary>
<Serializable(), _
LicenseProvider(GetType(MIROVAN.LicenseProvider))> _
Public Class DataSnapshot

    Inherits EngineDataClassBase

    Private _CommandText As String
    Private _ResultXML As String
    Private _ResultXSD As String
    Private _DateStamp As Date

    Shared Sub New()
        LicenseManager.Validate(GetType(DataSnapshot))
    End Sub

    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' The ReadOnly attribute only affects the property grid. Code can still assign CommandText
    ''' through the setter.
    ''' </summary>
    <[ReadOnly](True)> _
    Public Overrides Property CommandText() As String
        Get
            Return _CommandText
        End Get
        Set(ByVal value As String)
            _CommandText = value
        End Set
    End Property

    ''' <summary>
    ''' Hidden from the grid because the XML result can be large. It is still serialized, since it
    ''' has no XmlIgnore.
    ''' </summary>
    <Browsable(False)> _
    Public Property ResultXML() As String
        Get
            Return _ResultXML
        End Get
        Set(ByVal value As String)
            _ResultXML = value
        End Set
    End Property

    <Browsable(False)> _
    Public Property ResultXSD() As String
        Get
            Return _ResultXSD
        End Get
        Set(ByVal value As String)
            _ResultXSD = value
        End Set
    End Property

    ''' <summary>
    ''' As with CommandText, ReadOnly(True) blocks editing in the grid but not in code.
    ''' </summary>
    <[ReadOnly](True)> _
    Public Property DateStamp() As Date
        Get
            Return _DateStamp
        End Get
        Set(ByVal value As Date)
            _DateStamp = value
        End Set
    End Property

    Protected Overrides Sub GetRowDataItems()

    End Sub

    ''' <summary>
    ''' Sets the Data Row Data Items.
    ''' </summary>
    Protected Overrides Sub SetRowDataItems()

    End Sub

End Class

#End Region

#Region " Data Source Base "
''' <summary>
''' XmlRoot and XmlType fix the element and type name to "DataSourceBase", independent of the
''' namespace of the class.
''' </summary>
<Serializable(), XmlRoot("DataSourceBase"), XmlType("DataSourceBase"), _
LicenseProvider(GetType(MIROVAN.LicenseProvider))> _
Public Class DataSourceBase

    Inherits DataEngine.Core.DataSourceConnection

    Private _DataFolderGUID As String
    Private _Description As String
    Private _Reference As String
    Private _Notes As String
    Private _ConnectionString As String
    Private _CreatedBy As String
    Private _ModifiedBy As String
    Private _CreatedDate As Date
    Private _ModifiedDate As Date

    Shared Sub New()
        LicenseManager.Validate(GetType(DataSourceBase))
    End Sub

    ''' <summary>
    ''' Constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()

    End Sub

    ''' <summary>
    ''' Gets or Sets the DataFolder GUID.
    ''' </summary>
    <Browsable(False)> _
    Public Property DataFolderGUID() As String
        Get
            Return _DataFolderGUID
        End Get
        Set(ByVal value As String)
            _DataFolderGUID = value
        End Set
    End Property

    ''' <summary>
    ''' The setter stores values of any length. MaxLength(255) is metadata for whatever reads the
    ''' attribute.
    ''' </summary>
    <Category("Data Source"), _
     Description("The Description of the Data Source."), _
     Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), _
     MaxLength(255)> _
    Public Overridable Property Description() As String
        Get
            Return _Description
        End Get
        Set(ByVal value As String)
            _Description = value
        End Set
    End Property

    <Category("Data Source"), _
     Description("The Reference of the Data Source.")> _
    Public Overridable Property Reference() As String
        Get
            Return _Reference
        End Get
        Set(ByVal value As String)
            _Reference = value
        End Set
    End Property

    <Category("Data Source"), _
     Description("The Notes for the Data Source."), _
     Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Overridable Property Notes() As String
        Get
            Return _Notes
        End Get
        Set(ByVal value As String)
            _Notes = value
        End Set
    End Property

    ''' <summary>
    ''' XmlIgnore keeps the connection string out of XML serialization, but GetRowDataItems below
    ''' still writes it into Items.
    ''' </summary>
    <Category("Data Source"), _
    DisplayName("Connection String"), _
    Description("Gets or sets the Connection String associated with the Data Connection."), _
    Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor)), _
    XmlIgnore> _
    Public Overrides Property ConnectionString() As String
        Get
            Return _ConnectionString
        End Get
        Set(ByVal value As String)
            _ConnectionString = value
        End Set
    End Property

    ''' <summary>
    ''' ReadOnly(True) here and on the next three properties makes them display-only in the grid,
    ''' while their public setters stay open to code.
    ''' </summary>
    <Category("User Names"), _
    DisplayName("Created By"), _
    [ReadOnly](True), _
    Description("The User Name of the Creator.")> _
    Public Property CreatedBy() As String
        Get
            Return _CreatedBy
        End Get
        Set(ByVal value As String)
            _CreatedBy = value
        End Set
    End Property

    <Category("User Names"), _
    DisplayName("Modified By"), _
    [ReadOnly](True), _
    Description("The User Name of the Modifier.")> _
    Public Property ModifiedBy() As String
        Get
            Return _ModifiedBy
        End Get
        Set(ByVal value As String)
            _ModifiedBy = value
        End Set
    End Property

    <Category("Time Stamps"), _
    DisplayName("Created Date"), _
    [ReadOnly](True), _
    Description("The Date the Item was Created.")> _
    Public Property CreatedDate() As Date
        Get
            Return _CreatedDate
        End Get
        Set(ByVal value As Date)
            _CreatedDate = value
        End Set
    End Property

    <Category("Time Stamps"), _
    DisplayName("Modified Date"), _
    [ReadOnly](True), _
    Description("The Date the Item was Modified.")> _
    Public Property ModifiedDate() As Date
        Get
            Return _ModifiedDate
        End Get
        Set(ByVal value As Date)
            _ModifiedDate = value
        End Set
    End Property

    ''' <summary>
    ''' Gets the Data Row Data Items.
    ''' </summary>
    Protected Overrides Sub GetRowDataItems()
        ' The base fills its items first, so any key it shares with the assignments below is
        ' overwritten by this class's value.
        MyBase.GetRowDataItems()
        ' Keys come from NameOf, so the key is the property name itself, for example
        ' "ConnectionString". Renaming a property changes its stored key.
        Items(NameOf(ConnectionString)) = ConnectionString
        Items(NameOf(DataFolderGUID)) = DataFolderGUID
        Items(NameOf(Description)) = Description
        Items(NameOf(Reference)) = Reference
        Items(NameOf(Notes)) = Notes
        Items(NameOf(CreatedBy)) = CreatedBy
        Items(NameOf(ModifiedBy)) = ModifiedBy
        Items(NameOf(CreatedDate)) = CreatedDate
        Items(NameOf(ModifiedDate)) = ModifiedDate
    End Sub

    ''' <summary>
    ''' Sets the Data Row Data Items.
    ''' </summary>
    Protected Overrides Sub SetRowDataItems()
        ' The base reads its values before this class reads its own, which mirrors the order in
        ' GetRowDataItems.
        MyBase.SetRowDataItems()
        ' Each field is read under the same NameOf key that GetRowDataItems wrote, with the
        ' current value passed as the second argument. Renaming a property therefore changes the
        ' key in both methods at once and no longer matches rows stored under the old name.
        DataFolderGUID = GetRowDataValue(NameOf(DataFolderGUID), DataFolderGUID)
        Description = GetRowDataValue(NameOf(Description), Description)
        Reference = GetRowDataValue(NameOf(Reference), Reference)
        Notes = GetRowDataValue(NameOf(Notes), Notes)
        CreatedBy = GetRowDataValue(NameOf(CreatedBy), CreatedBy)
        ModifiedBy = GetRowDataValue(NameOf(ModifiedBy), ModifiedBy)
        ' The dates go through the same call as the strings, with the current Date value passed as
        ' the second argument.
        CreatedDate = GetRowDataValue(NameOf(CreatedDate), CreatedDate)
        ModifiedDate = GetRowDataValue(NameOf(ModifiedDate), ModifiedDate)
    End Sub

End Class

#End Region
