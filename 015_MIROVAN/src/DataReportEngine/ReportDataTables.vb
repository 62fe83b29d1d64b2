' Defines the property-grid and XML-serialization surface for report data table groups and their
' headers. ReportDataTableGroup adds page-break and table-of-contents settings to a grouping base.
' ReportDataTableGroupHeader adds font, colour and title prefix/suffix paragraphing to a base
' table. Attributes bind these properties to grid categories, type editors and a type converter,
' while XmlIgnore and Browsable decide what the XML serializer writes apart from what the grid
' shows. The SetReport, SetParent and SetItem overrides in both classes return at once, and the
' editor and converter classes answer with fixed results (Nothing, or True for the CanConvert
' checks) whatever their inputs.
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Xml
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.Text.RegularExpressions
Imports System.Numerics
Imports <xmlns:rds="http://reportdataschema.example">
Imports <xmlns:rt="http://reporttableschema.example">
Imports Newtonsoft
Imports ClosedXML.Excel
Imports MIROVAN.ExcelDataReader
Imports System.Web.UI
Imports System.ServiceModel.Syndication


Namespace DataReportEngine

    ''' <summary>
    ''' Both overrides ignore context, provider and value, and EditValue does not hand the incoming
    ''' value back.
    ''' </summary>
    Public Class ReportDataFilterTextEditor : Inherits UITypeEditor

        Public Overloads Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

            Return Nothing

        End Function

    End Class

    ''' <summary>
    ''' Same behaviour as the filter editor above: no argument is read and Nothing comes back from
    ''' both calls.
    ''' </summary>
    Public Class ReportDataSortTextEditor : Inherits UITypeEditor

        Public Overloads Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

            Return Nothing

        End Function

    End Class

#Region " Report Data Table Group "

    ''' <summary>
    ''' XmlRoot and XmlType both pin the serialized name to ReportDataTableGroup, so the XML element
    ''' and type names do not follow a rename of the class.
    ''' </summary>
    <Serializable(), XmlRoot("ReportDataTableGroup"), XmlType(TypeName:="ReportDataTableGroup")> _
    Public Class ReportDataTableGroup : Inherits ReportDataTableGrouping

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal propertyName As String)
            MyBase.New(propertyName)
        End Sub

        Private _pageBreak As ReportPageBreak
        <DisplayName("Page Break"), Description("The Data Table Group Page Break option for PDF Outputs."), Category("Report Output")> _
        Public Property PageBreak() As ReportPageBreak
            Get
                Return Me._pageBreak
            End Get
            Set(ByVal value As ReportPageBreak)
                ' The check uses reference identity (Is). Re-assigning the same instance returns
                ' early, an equal but distinct instance still replaces the field, and Nothing is
                ' accepted and clears the setting.
                If Me._pageBreak Is value Then Exit Property
                Me._pageBreak = value
            End Set
        End Property

        Private _toc As ReportTOCItem
        ''' <summary>
        ''' The Editor attribute makes the property grid open ReportTOCItemEditor for this property.
        ''' The setter applies the same Is guard as PageBreak.
        ''' </summary>
        <Category("Report Output"), Editor(GetType(ReportTOCItemEditor), GetType(UITypeEditor)), DisplayName("TOC"), Description("Includes the Report Item in the Report Table of Contents.")> _
        Public Property TOC() As ReportTOCItem
            Get
                Return Me._toc
            End Get
            Set(ByVal value As ReportTOCItem)
                If Me._toc Is value Then Exit Property
                Me._toc = value
            End Set
        End Property

        ''' <summary>
        ''' These four overrides return immediately, so the base-class SetReport, SetParent and
        ''' SetItem logic never runs for a group. The owner, parent and xmlElement arguments are
        ''' ignored.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)
            Return
        End Sub

        Public Overrides Sub SetParent(ByVal Parent As ReportBase)
            Return
        End Sub

        Public Overloads Overrides Sub SetItem(ByVal RootReport As Report, ByVal Parent As ReportBase)
            Return
        End Sub

        Public Overloads Overrides Sub SetItem(ByVal RootReport As Report, ByVal Parent As ReportBase, ByVal xmlElement As Object)
            Return
        End Sub

    End Class

    ''' <summary>
    ''' Like the other editors in this file, it reads none of its arguments and returns Nothing from
    ''' both overrides.
    ''' </summary>
    Public Class ReportDataTableGroupEditor : Inherits UITypeEditor

        Public Overloads Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

            Return Nothing

        End Function

    End Class

#End Region

    ''' <summary>
    ''' The TypeConverter attribute routes property-grid conversions for this type through
    ''' ReportDataTableGroupHeaderPropertiesConverter below.
    ''' </summary>
    <Serializable()> _
     <TypeConverter(GetType(ReportDataTableGroupHeaderPropertiesConverter))> _
    Public Class ReportDataTableGroupHeader : Inherits ReportBaseTable

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' The name goes in through the initializer, and size and style are then written onto that
        ''' same ReportFont. For example, fontSize 12 with FontStyle.Bold yields a font carrying the
        ''' given name at size 12, bold.
        ''' </summary>
        Public Sub New(ByVal name As String, ByVal fontSize As Single, ByVal fontStyle As FontStyle)
            MyBase.New()

            Me.Font = New ReportFont With {.Name = name}
            Me.Font.Size = fontSize
            Me.Font.Style = fontStyle

        End Sub

        ''' <summary>
        ''' This override does not call MyBase.Dispose, so disposing a header skips the base table's
        ''' disposal.
        ''' </summary>
        Protected Overrides Sub Dispose(disposing As Boolean)

        End Sub

        Private _font As ReportFont
        <Category("Report Style"), Description("The Report Text Font."), DisplayName("Font")> _
        Public Property Font() As ReportFont
            Get
                Return Me._font
            End Get
            Set(ByVal value As ReportFont)
                If Me._font Is value Then Exit Property
                Me._font = value
            End Set
        End Property

        ''' <summary>
        ''' Because of XmlIgnore together with Browsable(False), this property is neither written to
        ''' XML nor shown in the grid. The getter returns Nothing and the setter discards its input.
        ''' </summary>
        <XmlIgnore(), Browsable(False)> _
        Public Property FontString() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        Private _foreColor As ReportForeColour
        ''' <summary>
        ''' ForeColor is visible in the grid, but XmlIgnore keeps it out of XML. The _foreColor
        ''' field declared above is read and written only through ReportForeColor, which the
        ''' serializer writes while the grid hides it.
        ''' </summary>
        <Category("Report Table"), XmlIgnore(), Description("The Report Data Group Table Header Fore Color."), DisplayName("Fore Color")> _
        Public Overloads Property ForeColor() As Color
            Get
                Return Nothing
            End Get
            Set(ByVal value As Color)

            End Set
        End Property

        <Browsable(False)> _
        Public Property ReportForeColor() As ReportForeColour
            Get
                Return Me._foreColor
            End Get
            Set(ByVal value As ReportForeColour)
                If Me._foreColor Is value Then Exit Property
                Me._foreColor = value
            End Set
        End Property

        ''' <summary>
        ''' Because of Shadows, only references typed as ReportDataTableGroupHeader reach this
        ''' property. A reference typed as the base class sees the base member.
        ''' </summary>
        Private _rpt_title_prefix As ReportParagraphing
        <DisplayName("Title Prefix"), Category("Data Group Header"), TypeConverter(GetType(ReportParagraphPropertiesConverter)), Editor(GetType(ReportParagraphingEditor), GetType(UITypeEditor))> Public Shadows Property TitlePrefix() As ReportParagraphing
            Get
                Return Me._rpt_title_prefix
            End Get
            Set(ByVal value As ReportParagraphing)
                ' Unlike the Is-guarded setters, this one skips Nothing, so a prefix once set
                ' cannot be cleared through the property. Any non-Nothing value replaces it, even
                ' the same instance.
                If value Is Nothing Then Exit Property
                Me._rpt_title_prefix = value
            End Set
        End Property

        Private _rpt_title_suffix As ReportParagraphing
        <TypeConverter(GetType(ReportParagraphPropertiesConverter)), Category("Data Group Header"), DisplayName("Title Suffix"), Editor(GetType(ReportParagraphingEditor), GetType(UITypeEditor))> Public Shadows Property TitleSuffix() As ReportParagraphing
            Get
                Return Me._rpt_title_suffix
            End Get
            Set(ByVal value As ReportParagraphing)
                ' This setter has the same Nothing guard as TitlePrefix, so the suffix also cannot
                ' be cleared by assignment.
                If value Is Nothing Then Exit Property
                Me._rpt_title_suffix = value
            End Set
        End Property

        ''' <summary>
        ''' The parameterless form forwards an empty string to ToOutput(String), so both forms
        ''' return the same result.
        ''' </summary>
        Public Function ToOutput() As String
            Return Me.ToOutput("")
        End Function

        Public Function ToOutput(ByVal value As String) As String

            Return "NotImplemented!"
        End Function

        ''' <summary>
        ''' Shadows hides the base Build by name, so a call through a ReportBaseTable reference runs
        ''' the base version instead of this one.
        ''' </summary>
        Public Shadows Sub Build(Optional ByVal value As String = "")
            Return
        End Sub

        ''' <summary>
        ''' Like the group's overrides, these return immediately, including SetNamespace. The
        ''' base-class behaviour is not run for headers, and every argument is ignored.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Owner As Report)
            Return
        End Sub

        Public Overrides Sub SetParent(ByVal Parent As ReportBase)
            Return
        End Sub

        Public Overrides Sub SetNamespace(ByVal e As String)
            Return
        End Sub

        Public Overloads Overrides Sub SetItem(ByVal RootReport As Report, ByVal Parent As ReportBase)
            Return
        End Sub

        Public Overloads Overrides Sub SetItem(ByVal RootReport As Report, ByVal Parent As ReportBase, ByVal xmlElement As Object)
            Return
        End Sub

        ''' <summary>
        ''' The result does not depend on any header property.
        ''' </summary>
        Public Function RuleToBoolean() As Boolean
            Return True
        End Function

    End Class

    ''' <summary>
    ''' CanConvertFrom and CanConvertTo return True for every source and destination type, so the
    ''' grid goes on to call ConvertFrom and ConvertTo, which return Nothing whatever the value,
    ''' culture or destination type.
    ''' </summary>
    Public Class ReportDataTableGroupHeaderPropertiesConverter
        Inherits ReportBasePropertiesConverter

        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
            Return True
        End Function

        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

            Return Nothing

        End Function

        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

            Return Nothing

        End Function

    End Class

    ''' <summary>
    ''' The editor bound to headers behaves like the others in this file: neither override reads its
    ''' arguments, and both return Nothing.
    ''' </summary>
    Public Class ReportDataTableGroupHeaderEditor : Inherits UITypeEditor

        Public Overloads Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            Return Nothing

        End Function

        Public Overloads Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

            Return Nothing

        End Function

    End Class

End Namespace
