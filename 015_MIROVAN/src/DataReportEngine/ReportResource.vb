' Describes a shared report resource: an image, drawing, shape, gauge, barcode or QR code. The
' resource is held either as embedded Base64 content or as a ReportResourceFile, and carries a
' rule name, a root or local data context, and lists of expressions and fields. Content is
' displayed through ReportBase64PropertiesConverter and edited through ReportResourceEditor.
' ContentFile is typed as ReportResourceFile, whose own class attributes bring in a separate
' converter and filename editor. SetReport receives the owning Report, and RuleToBoolean reduces
' the rule to a Boolean.
Imports System.Xml.Serialization
Imports System.IO
Imports System.Xml.Schema
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.ComponentModel.Design
Imports System.Web
Imports System.Web.Security.AntiXss
Imports System.Globalization
Imports System.Drawing

Namespace DataReportEngine
<Serializable()> _
<XmlType(TypeName:="ReportResource")> _
<XmlRoot("ReportResource")> _
Public Class ReportResource
    Inherits ReportSharedRule

    ''' <summary>
    ''' 131072 is 128 × 1024. Base64 encodes 3 bytes as 4 characters, so a string of this length
    ''' carries at most 131072 / 4 × 3 = 98304 bytes.
    ''' </summary>
    Public Const Base64MaxLengh As Integer = 131072

    Private pConditionResults As String
    Private pResourceType As ResourceTypes
    Private pResourceContext As ResourceContexts
    Private pExpressions As ReportExpressionBaseItems
    Private pFields As ReportBaseFields


    <Category("Report Condition"), DisplayName("Rule Name"), Description("The Name of the Shared Conditional Rule of the Report Item."), TypeConverter(GetType(ReportDataRulesList))> Public Property RuleName() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Overriding ContentType lets this class attach its own category and description, which
    ''' present the choice as embedded data or a file.
    ''' </summary>
    <Category("Report Content"), DisplayName("Type"), Description("The Content Type for the Report Resource as Literal Embedded Data or a File.")> Public Overrides Property ContentType() As ContentTypes
        Get

        End Get
        Set(ByVal value As ContentTypes)

        End Set
    End Property

    <Category("Report Resource"), DisplayName("Type"), Description("The Report Resource Type as an Image, Drawing, Shape or Gauge.")> Public Property ResourceType() As ResourceTypes
        Get

        End Get
        Set(ByVal value As ResourceTypes)

        End Set
    End Property

    ''' <summary>
    ''' The TypeConverter governs the text shown in and accepted from the grid cell, while the
    ''' Editor supplies the richer editing UI. Base64MaxLengh gives the length this string is
    ''' measured against.
    ''' </summary>
    <Category("Report Resource"), DisplayName("Data"), Description("The Report Resource as an Embedded Literal Base64 Data String."), Browsable(True), TypeConverter(GetType(ReportBase64PropertiesConverter)), Editor(GetType(ReportResourceEditor), GetType(UITypeEditor))> Public Overrides Property Content() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

    ''' <summary>
    ''' Shadows hides the base ContentFile by name. Code holding the object through a base-class
    ''' reference reaches the base property, not this typed one.
    ''' </summary>
    <Category("Report Content"), DisplayName("File"), Description("The Content File for the Shared Report Resource.")> Public Shadows Property ContentFile() As ReportResourceFile
        Get

        End Get
        Set(ByVal value As ReportResourceFile)

        End Set
    End Property

    ''' <summary>
    ''' Root and Local pick the report root data context or a local data context, per the
    ''' description.
    ''' </summary>
    <Category("Report Resource"), DisplayName("Resource Context"), Description("The Report Resource Context as either the Report Root Data Context or a Local Report Data Context."), Browsable(True)> Public Property ResourceContext() As ResourceContexts
        Get

        End Get
        Set(ByVal value As ResourceContexts)

        End Set
    End Property

    <Category("Report Resource"), DisplayName("Expressions"), Description("The list of Report Expressions for the Report Resource."), ItemName("ReportExpression"), Title("Report Expressions")> Public Property Expressions As ReportExpressionBaseItems
        Get

        End Get
        Set(ByVal value As ReportExpressionBaseItems)

        End Set
    End Property

    <Category("Report Resource"), DisplayName("Fields"), Description("The list of Report Fields for the Report Resource."), ItemName("ReportField"), Title("Report Fields")> Public Property Fields() As ReportBaseFields
        Get

        End Get
        Set(ByVal value As ReportBaseFields)

        End Set
    End Property

    ''' <summary>
    ''' Overrides the base hook that hands the resource its owning Report.
    ''' </summary>
    Public Overrides Sub SetReport(ByVal Owner As Report)

    End Sub

    ''' <summary>
    ''' Overloads hides only a base RuleToBoolean with the same signature; base overloads with other
    ''' parameters stay callable.
    ''' </summary>
    Public Overloads Function RuleToBoolean() As Boolean

    End Function


    Public Overrides Function ToString() As String

    End Function

    ''' <summary>
    ''' Members take 0 to 5 in declaration order. Inserting a member before Barcode, for example,
    ''' renumbers Barcode and QRCode wherever these values are stored as integers.
    ''' </summary>
    Public Enum ResourceTypes
        Image
        Drawing
        Shape
        Gauge
        Barcode
        QRCode
    End Enum

    ''' <summary>
    ''' Root is 0 and Local is 1, so Root is the default value of an uninitialised ResourceContexts.
    ''' </summary>
    Public Enum ResourceContexts
        Root
        Local
    End Enum

End Class

''' <summary>
''' Named by the Editor attribute on Content; the grid calls GetEditStyle to choose the editor style
''' and EditValue to obtain the replacement value.
''' </summary>
Public Class ReportResourceEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

    End Function

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

    End Function

End Class

Public Class ReportBase64Editor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

    End Function

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

    End Function
End Class

''' <summary>
''' Named by the TypeConverter attribute on ReportResource.Content.
''' </summary>
Public Class ReportBase64PropertiesConverter
    Inherits ReportBasePropertiesConverter

    ''' <summary>
    ''' Accepts every source type, so all entered values reach ConvertFrom.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Accepts every destination type, so display requests reach ConvertTo.
    ''' </summary>
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return True
    End Function

    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

    End Function

    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

    End Function

End Class

''' <summary>
''' The same XML name serves as root element and type name, as with ReportQueryFile.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="ReportResourceFile")> _
<TypeConverter(GetType(ReportResourceFilePropertiesConverter))> _
<XmlRoot("ReportResourceFile"), Editor(GetType(ReportResourceFileEditor), GetType(System.Drawing.Design.UITypeEditor))> _
Public Class ReportResourceFile
    Inherits ReportBaseContentFile


    ''' <summary>
    ''' Excluded from XmlSerializer output by XmlIgnore. Unlike ReportQueryFile.DataURI, it uses
    ''' UIResourceFilenameEditor and declares no file dialog filter.
    ''' </summary>
    <Category("Report File"), DisplayName("URI File"), Description("The Location of the File as a Literal URI."), DefaultValue(True), Editor(GetType(UIResourceFilenameEditor), GetType(System.Drawing.Design.UITypeEditor))> <XmlIgnore()> Public Overrides Property DataURI() As DataURIBuilder
        Get

        End Get
        Set(ByVal value As DataURIBuilder)

        End Set
    End Property

End Class
End Namespace
