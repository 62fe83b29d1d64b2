' Defines the serializable data model for report licenses: a license record holding a type, check
' flags, a failure action, identifiers, term dates and a nested list of per-machine terms, plus a
' file-backed license whose location is chosen through URI builders. Property-grid behaviour comes
' from attributes: categories and display names group the fields, and editor attributes plug in a
' flag-enum editor and a file dialog editor. The dialog editor reads the FileDialogFilter and
' OpenFile attributes of whichever property it edits, so each File property's attributes decide
' what the dialog shows and accepts. XML element names come from the XmlRoot and XmlType
' attributes.
Imports System.IO
Imports System.Web.UI.WebControls
Imports System.Xml
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports MIROVAN.DataReportEngine.FlagEnumUIEditor

Namespace DataReportEngine

#Region "Report License"

    ''' <summary>
    ''' The type converter lets a property grid expand a license into its individual properties
    ''' rather than showing it as one editable value.
    ''' </summary>
    <Serializable()> _
    <TypeConverter(GetType(ReportLicensePropertiesConverter))>
    <XmlRoot("ReportLicenseBase")> _
    <System.Xml.Serialization.XmlType(TypeName:="ReportLicenseBase")> _
    <Editor(GetType(ReportBaseEditor), GetType(UITypeEditor))>
    Public Class ReportLicenseBase
        Inherits ReportBase

#Region "Type Methods and Properties"

        ''' <summary>
        ''' NotSet is 0, so a license whose Type was never assigned reads as NotSet.
        ''' </summary>
        Public Enum LicenseTypes
            NotSet = 0
            Evaluation = 1
            Local = 2
            Floating = 3
            Embedded = 4
            Disabled = 5
        End Enum

        <DisplayName("Type")> _
         <Category("Report License")> _
         <Description("The Report License Type.")> _
         Public Property Type As LicenseTypes


#End Region

#Region "Checks Methods and Properties"

        ''' <summary>
        ''' Each check is a distinct power of two so checks combine bitwise. For example, Hardware
        ''' Or Dates is 1 + 32 = 33, and All is 1+2+4+8+16+32 = 63.
        ''' </summary>
        <Flags()> _
        Public Enum LicenseChecks
            None = 0
            Hardware = 1
            User = 2
            Computer = 4
            Report = 8
            App = 16
            Dates = 32
            All = Hardware Or User Or Computer Or Report Or App Or Dates
        End Enum

        ''' <summary>
        ''' RefreshProperties.All makes the grid redraw every property after the flag editor changes
        ''' the checks.
        ''' </summary>
        <Category("Report License")> _
         <DisplayName("Checks")> _
         <Description("The Report License Checks.")> _
         <RefreshProperties(RefreshProperties.All)> _
         <Editor(GetType(MIROVAN.DataReportEngine.FlagEnumUIEditor), GetType(UITypeEditor))> _
         Public Property Checks As LicenseChecks


#End Region

#Region "Action Methods and Properties"

        ''' <summary>
        ''' Warn is 0, so it is both the default Action and the value whenever the Block bit is
        ''' clear.
        ''' </summary>
        <Flags()> _
        Public Enum LicenseActions
            Warn = 0
            Block = 1
        End Enum

        <Category("Report License")> _
         <DisplayName("Action")> _
         <Description("The Report License Action if Validation checks fail.")> _
         <RefreshProperties(RefreshProperties.All)> _
         <Editor(GetType(MIROVAN.DataReportEngine.FlagEnumUIEditor), GetType(UITypeEditor))> _
         Public Property Action As LicenseActions


#End Region

#Region "GUID"
        ''' <summary>
        ''' ReadOnly only stops editing in the property grid. Code and XML deserialization can still
        ''' assign the GUID.
        ''' </summary>
        <Category("Report License")> _
         <DisplayName("GUID")> _
         <Description("The Report License GUID.")> _
         <[ReadOnly](True)> _
         Public Property LicenseGUID As String

#End Region

#Region "Terms"

        <Category("Report Terms")> _
        <Description("The Report GUID for the License.")> _
        <DisplayName("Report GUID")> _
        Public Property ReportGUID As String


        <Category("Report Terms")> _
        <Description("The Report License Organization.")> _
        <DisplayName("Organization")> _
        Public Property Organization As String


#End Region

        <Category("Report License")> _
         <DisplayName("Reference")> _
         <Description("The Report License Reference.")> _
         Public Property Reference As String

        <Category("Report License")> _
         <DisplayName("Version")> _
         <Description("The Report License Version.")> _
         Public Property Version As String

        ''' <summary>
        ''' Date properties default to Date.MinValue when unset. Nothing here keeps StartDate on or
        ''' before EndDate.
        ''' </summary>
        <Category("Report Terms")> _
         <DisplayName("Start Date")> _
         <Description("The Report License Start Date.")> _
         Public Property StartDate As Date

        <Category("Report Terms")> _
         <DisplayName("End Date")> _
         <Description("The Report License End Date.")> _
         Public Property EndDate As Date

        ''' <summary>
        ''' Hidden from the grid; the per-machine terms are held in this collection instead of being
        ''' edited inline.
        ''' </summary>
        <Browsable(False)> _
         Public Overridable Property Terms As ReportLicenseTerms

        <Category("Report License")> _
         <DisplayName("Message")> _
         <Description("The Report License Evaluation or Revocation Message.")> _
         <Editor(GetType(ContentEditor), GetType(UITypeEditor))> _
         Public Property Message As String

        <Category("Report License")> _
         <DisplayName("Issued Date")> _
         <Description("The Report License Issued Date.")> _
         Public Property IssuedOn As Date

        <Category("Report License")> _
         <DisplayName("Comments")> _
         <Description("The Report License Comments.")> _
         <Editor(GetType(ReportItemTextEditor), GetType(UITypeEditor))> _
         Public Property Comments As String
    End Class


    ''' <summary>
    ''' Every type is reported as convertible both ways, but ConvertTo returns Nothing for any
    ''' input. Expansion into sub-properties comes from GetPropertiesSupported returning True.
    ''' </summary>
    Public Class ReportLicensePropertiesConverter
        Inherits ExpandableObjectConverter

        Public Overrides Function CanConvertFrom(ByVal e As ITypeDescriptorContext, ByVal p As Type) As Boolean
            Return True
        End Function

        Public Overrides Function CanConvertTo(ByVal e As ITypeDescriptorContext, ByVal p As Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertTo(ByVal e As ITypeDescriptorContext, ByVal p As System.Globalization.CultureInfo, ByVal s As Object, ByVal x As Type) As Object
            Return Nothing
        End Function

        Public Overrides Function GetPropertiesSupported(ByVal e As ITypeDescriptorContext) As Boolean
            Return True
        End Function

    End Class

#End Region

#Region "Report License File"

    ''' <summary>
    ''' Report License File
    ''' </summary>
    <Serializable()> _
    <XmlRoot("ReportLicenseFile")> _
    <System.Xml.Serialization.XmlType(TypeName:="ReportLicenseFile")> _
    Public Class ReportLicenseFile
        Inherits ReportLicense

        ''' <summary>
        ''' Both constructors have empty bodies; a license file is populated through its properties
        ''' after construction.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(ByVal e As String)
        End Sub


        ''' <summary>
        ''' Shadows the base File member with a writer builder edited through
        ''' UILicenseFilenameEditor. XmlIgnore keeps it out of the serialized XML, while the hidden
        ''' FileURI string below is serialized.
        ''' </summary>
        <DisplayName("Publish File")> _
        <Category("Report License")> _
        <Description("The Publish File resource referenced by the URI.")> _
        <RefreshProperties(RefreshProperties.All)> _
        <Editor(GetType(UILicenseFilenameEditor), GetType(UITypeEditor))> _
        <DataReportEngine.SaveFile()>
        <DataReportEngine.FileDialogFilter("Lic files (*.lic)|*.lic|License files (*.license)|*.license|All files (*.*)|*.*")>
        <XmlIgnore()> _
        Public Shadows Property File As ReportLicenseFileWrite

        <Browsable(False)> _
        Public Property FileURI As String

        ''' <summary>
        ''' A newly constructed license file starts out revoked until Revoked is set to False.
        ''' </summary>
        <Category("Report License")> _
        <DisplayName("Revoked")> _
        <Description("The Report License File is Revoked.")> _
      Public Property Revoked As Boolean = True

    End Class

#End Region

#Region "Report License File URI"

    ''' <summary>
    ''' Read-side builder: its File property carries OpenFile and the license filter, so a grid
    ''' editor can offer .lic and .license files for opening.
    ''' </summary>
    <Serializable()> _
    Public Class ReportLicenseFileRead
        Inherits DataURIBuilder

        Public Sub New()
        End Sub

        Public Sub New(ByVal e As String)
        End Sub

        Public Sub New(ByVal e As Uri)
        End Sub

        <DisplayName("File")> _
        <Category("Location")> _
        <Description("The File resource referenced by the URI.")> _
        <RefreshProperties(RefreshProperties.All)> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        <OpenFile()>
        <FileDialogFilter("Lic files (*.lic)|*.lic|License files (*.license)|*.license|All files (*.*)|*.*")>
        Public Overrides Property File As String = Nothing

    End Class

    ''' <summary>
    ''' Write-side counterpart of the read builder, marked SaveFile instead of OpenFile, with the
    ''' same filter.
    ''' </summary>
    <Serializable()> _
   Public Class ReportLicenseFileWrite
        Inherits DataURIBuilder

        Public Sub New()
        End Sub

        Public Sub New(ByVal e As String)
        End Sub

        Public Sub New(ByVal e As Uri)
        End Sub

        <DisplayName("File")> _
        <Category("Location")> _
        <Description("The File resource referenced by the URI.")> _
        <RefreshProperties(RefreshProperties.All)> _
        <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor))> _
        <SaveFile()>
        <FileDialogFilter("Lic files (*.lic)|*.lic|License files (*.license)|*.license|All files (*.*)|*.*")>
        Public Overrides Property File As String = Nothing

    End Class

    ''' <summary>
    ''' Modal editor that fills a string property from a file dialog, configured by attributes on
    ''' the property being edited.
    ''' </summary>
    Public Class UILicenseFilenameEditor
        Inherits UITypeEditor

        Public Overrides Function GetEditStyle(ByVal e As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            Return UITypeEditorEditStyle.Modal  'default: display the ... button
        End Function

        <RefreshProperties(RefreshProperties.All)> _
        Public Overrides Function EditValue(ByVal e As System.ComponentModel.ITypeDescriptorContext, ByVal p As System.IServiceProvider, ByVal s As Object) As Object
            ' An open dialog is used even for properties marked SaveFile.
            Dim OpenFile As OpenFileDialog = New OpenFileDialog
            ' Attributes come from e.PropertyDescriptor, so the editor needs a context describing
            ' a real property.
            Dim IsFileFilterProperty = e.PropertyDescriptor.Attributes.OfType(Of FileDialogFilterAttribute)().ToArray()
            Dim IsOpenFileProperty = e.PropertyDescriptor.Attributes.OfType(Of OpenFileAttribute)().ToArray()

            ' ToArray never returns Nothing, so the count decides. Only the first filter attribute
            ' is used; without one the dialog keeps its default filter.
            If (Not IsFileFilterProperty Is Nothing) AndAlso (IsFileFilterProperty.Count > 0) Then
                OpenFile.Filter = IsFileFilterProperty(0).Filter
            End If

            Dim Result = OpenFile.ShowDialog()

            ' OpenFileDialog.CheckFileExists defaults to True, so unless it is changed, pressing
            ' OK alone returns the chosen name. A property marked OpenFile is accepted even when
            ' CheckFileExists is False.
            If Result = DialogResult.OK AndAlso (OpenFile.CheckFileExists OrElse IsOpenFileProperty.Count > 0) Then

                Return OpenFile.FileName

            End If

            ' A cancelled dialog returns the incoming value, so the property stays unchanged.
            Return s

        End Function

    End Class

#End Region

#Region "Report License Terms"

    ''' <summary>
    ''' One licensed installation: it pairs an app GUID with the user, computer and hardware
    ''' identities it is tied to. Name is the grid's default property.
    ''' </summary>
    <Serializable()> _
<XmlRoot("ReportLicenseTerm")> _
<System.Xml.Serialization.XmlType(TypeName:="ReportLicenseTerm")> _
   <DefaultProperty("Name")> _
    Public Class ReportLicenseTerm
        Inherits EngineClassBase


        <CategoryAttribute("License Term"), _
         DisplayName("Name"), DefaultValue(True), _
         Description("The Name of Report License Term.")> _
        Public Property Name As String

        <CategoryAttribute("License Term"), _
              DisplayName("Enabled"), _
              Description("Enables the Report License Term.")> _
        Public Property Enabled As Boolean

        <CategoryAttribute("License Computer"), _
          DisplayName("App GUID"), _
          Description("The Report License App GUID.")> _
        Public Property AppGUID As String

        <CategoryAttribute("License Computer"), _
       DisplayName("User Name"), _
       Description("The Report License Term User Name.")> _
        Public Property UserName As String

        <CategoryAttribute("License Computer"), _
      DisplayName("Computer Name"), _
      Description("The Report License Computer Name.")> _
        Public Property ComputerName As String

        <CategoryAttribute("License Computer"), _
       DisplayName("Hardware ID"), _
       Description("The Report License Hardware ID.")> _
        Public Property HardwareID As String


        ''' <summary>
        ''' Formats as app GUID, a space, then hardware ID, so "A1" and "H9" give "A1 H9". Nothing
        ''' formats as empty, so a missing AppGUID gives " H9".
        ''' </summary>
        Public Overrides Function ToString() As String
            Return String.Format("{0} {1}", Me.AppGUID, Me.HardwareID)
        End Function

    End Class


    ''' <summary>
    ''' Typed collection of terms serialized under the ReportLicenseTerms element;
    ''' ReportLicenseBase.Terms holds one.
    ''' </summary>
    <Serializable()> _
 <XmlType(TypeName:="ReportLicenseTerms")> _
    <XmlRoot("ReportLicenseTerms")> _
    Public Class ReportLicenseTerms
        Inherits EngineCollectionBase(Of ReportLicenseTerm)

    End Class

#End Region

#Region "Report Manifest"

    ''' <summary>
    ''' The Report Manifest Class
    ''' </summary>
    <Serializable()> _
    <XmlType(TypeName:="ReportManifest")> _
  <XmlRoot("ReportManifest")> _
    Public Class ReportManifest
        Inherits ReportDataContextBase

    End Class

#End Region


End Namespace
