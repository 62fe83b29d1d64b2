Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Web

Namespace DataReportEngine
<Serializable, XmlType(TypeName := "ReportXSLTFile")>
<TypeConverter(GetType(ReportXSLTFilePropertiesConverter))>
<Editor(GetType(ReportXSLTFileEditor), GetType(UITypeEditor))>
<XmlRoot("ReportXSLTFile")>
Public Class ReportXSLTFile
	Inherits ReportContentFile

	<FileDialogFilterAttribute("XSLT files (*.xslt)|*.xslt|XSL files (*.xsl)|*.xsl|All files (*.*)|*.*")>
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

End Class
End Namespace
