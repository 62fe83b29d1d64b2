' Declares the serializable report model types together with their design-time converters and
' editors: a collection of chartings, collapsible sections and their items, and colour and
' colour-with-font holders. Each model class is linked to its helpers through TypeConverter and
' Editor attributes. The property grid reaches the converter for display and conversion, and the
' editor when a value is edited. XmlRoot and XmlType fix the element names used when these types
' are written to XML, and properties marked XmlIgnore are left out of that output.
Imports System.Web
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.CodeDom.Compiler

Namespace DataReportEngine

#Region "ReportChartings"
''' <summary>
''' Adds no members of its own; all list behaviour comes from EngineCollectionBase, and the
''' attributes give the collection its XML element name.
''' </summary>
<Serializable()> _
<XmlRoot("ReportChartings")> _
<XmlType(TypeName:="ReportChartings")> _
Public Class ReportChartings
    Inherits EngineCollectionBase(Of ReportCharting)

End Class

#End Region

#Region "ReportCollapsible"
<Serializable()> _
<XmlType(TypeName:="ReportCollapsible")> _
<Editor(GetType(ReportCollapsibleEditor), GetType(UITypeEditor))> _
<XmlRoot("ReportCollapsible")> _
<TypeConverter(GetType(ReportCollapsiblePropertiesConverter))> _
Public Class ReportCollapsible
    Inherits ReportItemRuleBase
#Region "Public Properties"

    ''' <summary>
    ''' Style is edited through ReportCSSEditor and stored as a plain string; as an auto-property it
    ''' applies no validation on assignment.
    ''' </summary>
    <Editor(GetType(ReportCSSEditor), GetType(UITypeEditor))> _
    <Category("Report Collapsible")> _
    <DisplayName("Style")> _
    <Description("The Report Collapsible Style.")> _
    Public Property Style() As String

#End Region
End Class

Public Class ReportCollapsiblePropertiesConverter
    Inherits ReportBasePropertiesConverter

    ''' <summary>
    ''' Answers True for every source type, ignoring both sourceType and context.
    ''' </summary>
    Public Overloads Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Likewise answers True for every destination type.
    ''' </summary>
    Public Overloads Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return True
    End Function
    Public Overloads Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

        Return Nothing
    End Function
    Public Overloads Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object


        Return Nothing
    End Function
End Class

Public Class ReportCollapsibleEditor
    Inherits System.Drawing.Design.UITypeEditor

    Public Overloads Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle


    End Function

    Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, _
                                                  ByVal value As Object) As Object


        Return Nothing
    End Function
End Class
#End Region

#Region "ReportCollapsibleItem"
<Serializable()> _
<XmlType(TypeName:="ReportCollapsibleItem")> _
<XmlRoot("ReportCollapsibleItem")> _
<TypeConverter(GetType(ReportCollapsibleItemPropertiesConverter))> _
<Editor(GetType(ReportCollapsibleItemEditor), GetType(System.Drawing.Design.UITypeEditor))> _
Public Class ReportCollapsibleItem
    Inherits ReportItemRuleBase

#Region "Report Properties"

    ''' <summary>
    ''' Backing field for Header; it stays Nothing until Header is first set.
    ''' </summary>
    Private _headness As ReportParagraphing


    <DisplayName("Header")> _
    <Category("Report Collapsible")> _
    <Description("The Report Collapsible Header Content.")> _
    <Editor(GetType(ReportParagraphingEditor), GetType(UITypeEditor))> _
    <TypeConverter(GetType(ReportParagraphPropertiesConverter))> _
    Public Property Header() As ReportParagraphing
        Get
            Return _headness
        End Get
        Set(ByVal value As ReportParagraphing)
            _headness = value
        End Set
    End Property

#End Region

    Public Overrides Sub SetReport(ByVal Owner As Report)

    End Sub

    Public Overrides Sub SetParent(ByVal Parent As ReportBase)

    End Sub

    Public Overrides Sub SetNamespace(ByVal e As String)

    End Sub

    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

    End Sub

    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal contextItem As Object)

    End Sub

    Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

    End Sub

End Class

Public Class ReportCollapsibleItemPropertiesConverter
    Inherits ReportBasePropertiesConverter

    ''' <summary>
    ''' Answers True for every source type, ignoring sourceType and context, as the collapsible
    ''' converter does.
    ''' </summary>
    Public Overloads Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

        Return True
    End Function

    Public Overloads Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean

        Return True
    End Function

    Public Overloads Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo _
                                                    , ByVal value As Object) As Object

        Return Nothing
    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo _
                                                  , ByVal value As Object, ByVal destinationType As System.Type) As Object


        Return Nothing
    End Function

End Class

Public Class ReportCollapsibleItemEditor
    Inherits System.Drawing.Design.UITypeEditor

    Public Overloads Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle


    End Function

    Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, _
                                                  ByVal value As Object) As Object


        Return Nothing
    End Function
End Class
#End Region

#Region "ReportColour"
<Serializable()> _
<TypeConverter(GetType(ReportColourPropertiesConverter))> _
Public Class ReportColour
    Inherits ReportBackColour

    Public Sub New()

    End Sub

    Public Sub New(ByVal clr As Color)

    End Sub

    Public Sub New(ByVal clr As Color, ByVal clrBack As Color)

    End Sub

#Region "Report Properties"
    ''' <summary>
    ''' Hidden from the grid but, lacking XmlIgnore, this is the one of the two fore-colour
    ''' properties that goes into XML output. ForeColor is the grid-facing Color and is skipped by
    ''' the XML serializer.
    ''' </summary>
    <Browsable(False)> _
    Public Property HTMLForeColor() As String

    <Description("The Report Fore Color.")> _
    <Category("Report Color")> _
    <XmlIgnore()> _
    <DisplayName("Fore Color")> _
    Public Overridable Property ForeColor() As Color

    <XmlIgnore()> _
    <Browsable(False)> _
    Public ReadOnly Property HasForeColor() As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False)> _
    <XmlIgnore()> _
    Public ReadOnly Property HasAnyColor() As Boolean
        Get
            Return True
        End Get
    End Property
    Public Overrides Sub Clear()

    End Sub
#End Region

End Class
Public Class ReportColourPropertiesConverter
    Inherits ExpandableObjectConverter

    Public Overloads Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

        ' Unlike CanConvertTo, this defers to the base converter rather than answering True for
        ' every type.
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function

    Public Overloads Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean


        Return True
    End Function

    Public Overloads Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) _
                                                  As Object


        Return Nothing
    End Function
End Class
#End Region

<Serializable()> _
<TypeConverter(GetType(ReportFontPropertiesConverter))> _
<Editor(GetType(ReportFontEditor), GetType(UITypeEditor))> _
Public Class ReportColourFont
    Inherits ReportFont

    Public Sub New()

    End Sub

    Public Sub New(ByVal clr As Color)

    End Sub

    ''' <summary>
    ''' Follows the same split as ReportColour: this string is serialized, while ForeColor below
    ''' carries XmlIgnore.
    ''' </summary>
    <Browsable(False)> _
    Public Property HTMLForeColor() As String

    <Category("Report Color")> _
    <Description("The Report Fore Color.")> _
    <DisplayName("Fore Color")> _
    <XmlIgnore()> _
    Public Overridable Property ForeColor() As Color

    <XmlIgnore()> _
    <Browsable(False)> _
    Public ReadOnly Property HasForeColor() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Sub Clear()

    End Sub

End Class
End Namespace
