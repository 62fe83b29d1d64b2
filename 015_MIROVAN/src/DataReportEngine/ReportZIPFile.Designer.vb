Imports System.Xml.Serialization
Imports MIROVAN.DataExtractEngine
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Web

Namespace DataReportEngine
<Serializable, XmlRoot("ReportZIPFile"), XmlType(TypeName := "ReportZIPFile")>
<TypeConverter(GetType(ReportZipFilePropertiesConverter))>
<Editor(GetType(ReportZipFileEditor), GetType(UITypeEditor))>
Public Class ReportZIPFile
	Inherits ReportContentFile

	<FileDialogFilterAttribute("ZIP files (*.zip)|*.zip|All files (*.*)|*.*")>
	<DisplayName("URI File")>
	<Description("The Location of the File as a Literal URI.")>
	<DefaultValue(True)>
	<Editor(GetType(ContentFilenameEditor), GetType(UITypeEditor))>
	<Category("Report File")>
	<XmlIgnore()>
	Public Overrides Property DataURI As DataURIBuilder
		Get
			Return Nothing
		End Get
		Set(value As DataURIBuilder)

		End Set
	End Property

    Private fileActionValue As ExistingFileAction
	<DisplayName("File Action")>
	<Description("The Extract Existing File Action.")>
	<Category("Report File")>
	Public Property FileAction As ExistingFileAction
		Get
			Return Nothing
		End Get
		Set(value As ExistingFileAction)

		End Set
	End Property

    Private filePasswordValue As EncryptionBase
	<RefreshProperties(RefreshProperties.All)>
	<DisplayName("File Password")>
	<Description("The Extract File Password.")>
	<Category("Report File")>
	Public Property FilePassword As EncryptionBase
		Get
			Return Nothing
		End Get
		Set(value As EncryptionBase)

		End Set
	End Property

	Public Enum ExistingFileAction As Int32
		OverwriteOlder = 0
		OverwriteAlways = 1
		DoNotOverwrite = 2
	End Enum
End Class

End Namespace
