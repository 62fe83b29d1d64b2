' Declares the serializable report query types and the design-time classes that edit them in a
' PropertyGrid. ReportQuery derives from ReportSharedQuery and exposes a query type and its
' content; the content cell opens ReportItemQueryEditor. ReportQueryFile derives from
' ReportBaseContentFile and names its editor and type converter through class attributes.
' TypeDescriptor and the grid reach those two classes by reflection from the attributes, so
' nothing calls them directly.
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Xml.Schema
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.Web
Imports System.Web.Security.AntiXss
Imports System.Globalization
Imports System.Windows.Forms

Namespace DataReportEngine
<Serializable()> _
<XmlRoot("ReportQuery")> _
<XmlType(TypeName:="ReportQuery")> _
Public Class ReportQuery
    Inherits ReportSharedQuery

    Private pQueryType As QueryTypes

    ''' <summary>
    ''' The description names XQuery and Python, which matches the .xq and .py entries in the file
    ''' dialog filter on ReportQueryFile.DataURI.
    ''' </summary>
    <Category("Report Query"), DisplayName("Type"), Description("The Type of the Report Query as either XQuery or Python.")> Public Property QueryType() As QueryTypes
        Get
            Return Nothing
        End Get
        Set(ByVal value As QueryTypes)

        End Set
    End Property


    ''' <summary>
    ''' Overriding the base Content property lets this class attach its own grid metadata. The
    ''' Editor attribute makes the grid show ReportItemQueryEditor's UI for this cell instead of a
    ''' plain text box.
    ''' </summary>
    <Browsable(True), Description("The Content of the Report Query."), Category("Report Query"), DisplayName("Content"), Editor(GetType(ReportItemQueryEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Overrides Property Content() As String
        Get

        End Get
        Set(ByVal value As String)

        End Set
    End Property

End Class

''' <summary>
''' XmlRoot and XmlType use the same name, so the element reads ReportQueryFile whether it is
''' serialized on its own or as a typed member.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="ReportQueryFile")> _
<XmlRoot("ReportQueryFile"), Editor(GetType(ReportQueryFileEditor), GetType(Drawing.Design.UITypeEditor))>
<TypeConverter(GetType(ReportQueryFilePropertiesConverter))>
Public Class ReportQueryFile
    Inherits ReportBaseContentFile

    ''' <summary>
    ''' The filter string holds four description|pattern pairs, which become the choices in the file
    ''' dialog. XmlIgnore keeps the DataURIBuilder object out of XmlSerializer output.
    ''' </summary>
    <Category("Report File"), DisplayName("URI File"), Description("The Location of the File as a Literal URI."), Editor(GetType(ContentFilenameEditor), GetType(System.Drawing.Design.UITypeEditor)), DefaultValue(True)>
    <FileDialogFilter("XQ files (*.xq)|*.xq|PY files (*.py)|*.py|XML files (*.xml)|*.xml|All files (*.*)|*.*")>
    <XmlIgnore()> Public Overrides Property DataURI() As DataURIBuilder
        Get

        End Get
        Set(ByVal value As DataURIBuilder)

        End Set
    End Property
    
End Class

''' <summary>
''' Reached through the TypeConverter attribute on ReportQueryFile.
''' </summary>
Public Class ReportQueryFilePropertiesConverter
    Inherits ReportBasePropertiesConverter

    ''' <summary>
    ''' Reports that any source type can be converted, whatever the context, so the grid always
    ''' routes entered values through ConvertFrom.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Likewise accepts every destination type, so display and serialization requests all reach
    ''' ConvertTo.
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
''' Attached to ReportQueryFile by its Editor attribute. The grid calls GetEditStyle to choose a
''' modal button, a drop-down or no editor, then calls EditValue when the user activates the cell;
''' the returned object replaces the property value.
''' </summary>
Public Class ReportQueryFileEditor
    Inherits UITypeEditor

    Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

    End Function

    Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

    End Function

End Class
End Namespace
