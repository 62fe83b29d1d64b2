Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.ComponentModel.TypeConverter
Imports System.Drawing.Design
Imports System.Drawing.Printing
Imports System.Xml.Serialization

Namespace DataReportEngine

    ''' <summary>
    ''' Class ReportTOCItem.
    ''' </summary>
    <Serializable(), _
  XmlRoot("ReportTOCItem"), _
    XmlType("ReportTOCItem"), _
    TypeConverter(GetType(ReportTOCItemPropertiesConverter))>
    Public Class ReportTOCItem

        Inherits ReportItemRuleBase

#Region "TOC Item Constructor"

        ''' <summary>
        ''' Initializes a new instance of the <see cref="ReportTOCItem" /> class.
        ''' </summary>
        Public Sub New()

            ' Keep a public parameterless constructor. XmlSerializer needs one to create the item
            ' before it assigns the properties it reads. Each field therefore starts at its type
            ' default: Nothing for strings, 0 for Indent and Name for ValueType.
            MyBase.New()

        End Sub

#End Region

#Region "TOC Item Properties"

        ''' <summary>
        ''' The class is marked Serializable, so binary serialization stores private fields by their
        ''' names. Renaming any m_ field breaks data saved that way. XML output follows the public
        ''' property names instead.
        ''' </summary>
        Private m_content As String

        <Category("Report Item"),
        DisplayName("Content"),
            Description("The Content as a Literal, XQuery or Python."),
            Editor(GetType(ReportItemQueryEditor), GetType(UITypeEditor))>
        Public Property Content As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' The explicit numbers keep each member's value fixed even if the members are reordered.
        ''' XmlSerializer writes the member name, not the number, so renaming a member stops
        ''' existing XML from loading.
        ''' </summary>
        Public Enum TOCValues
            Name = 0
            [Literal] = 1
            XQuery = 2
            Python = 3
        End Enum

        ''' <summary>
        ''' An unset value type is Name, the zero member, not Literal.
        ''' </summary>
        Private m_valueType As TOCValues

        <Category("Report Item"),
       DisplayName("Value Type"),
           Description("The Value Type as a Literal, XQuery or Python")>
        Public Property ValueType As TOCValues
            Get

            End Get
            Set(value As TOCValues)

            End Set
        End Property


        Private m_description As String

        <Category("Report Item"),
        DisplayName("Description"),
            Description("The Description for the Report Table of Contents Item."),
            Editor(GetType(ContentEditor), GetType(UITypeEditor))>
        Public Property Description As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

        ''' <summary>
        ''' No attribute limits the range here. Zero is the default level.
        ''' </summary>
        Private m_indent As Integer
        <Category("Report TOC"),
        DisplayName("Indent"),
            Description("The Indent for the Report Table of Contents Item.")>
        Public Property Indent As Integer
            Get

            End Get
            Set(value As Integer)

            End Set
        End Property

        ''' <summary>
        ''' The page number is kept as text rather than a number, so the value is stored exactly as
        ''' typed. Nothing is the unset state.
        ''' </summary>
        Private m_pageNumber As String
        <Category("Report TOC"),
        DisplayName("Page Number"),
            Description("The Page Number for the Report TOC Item. Page Numbers are optional and used in the TOC for the PDF. Page Numbers will need to be Input manually as Report Content Length varies.")>
        Public Property PageNumber As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property



        ''' <summary>
        ''' Styling uses its own editor. StyleName and CSSClass below take their choices from the
        ''' lists named in their TypeConverter attributes, and the property grid offers those
        ''' choices.
        ''' </summary>
        Private m_styling As ReportTableCellStyling
        <Category("Report Style"),
        DisplayName("Styling"),
        Editor(GetType(ReportTableCellStylingEditor), GetType(UITypeEditor)),
        Description("The Styling of the Report Table Cell.")>
        Public Property Styling As ReportTableCellStyling
            Get

            End Get
            Set(value As ReportTableCellStyling)

            End Set
        End Property

        Private m_styleName As String
        <Category("Report Style"),
        DisplayName("Style Name"),
             Description("The Style Name of the Report Text."), _
             TypeConverter(GetType(ReportStylesList))>
        Public Property StyleName As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

        Private m_cssClass As String

        <Category("Report CSS"),
        DisplayName("Style Class"),
            Description("The Name of the CSS Style Class for the Report Item. The CSS Class overrides Font styles."), _
             TypeConverter(GetType(CSSStyleClasses))>
        Public Property CSSClass As String
            Get

            End Get
            Set(value As String)

            End Set
        End Property

#End Region

#Region "TOC Item Methods"

        ''' <summary>
        ''' Sets the report.
        ''' </summary>
        ''' <param name="Owner">The Report.</param>
        Public Overrides Sub SetReport(Owner As Report)

        End Sub

        ''' <summary>
        ''' Sets the parent.
        ''' </summary>
        ''' <param name="Parent">The ReportBase.</param>
        Public Overrides Sub SetParent(Parent As ReportBase)


        End Sub

        ''' <summary>
        ''' Sets the name of the namespace.
        ''' </summary>
        ''' <param name="e">The namespace.</param>
        Public Overrides Sub SetNamespace(e As String)

        End Sub

        ''' <summary>
        ''' Sets the item.
        ''' </summary>
        ''' <param name="Owner">The Report.</param>
        ''' <param name="Parent">The parent ReportBase.</param>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

        End Sub

        ''' <summary>
        ''' Sets the item.
        ''' </summary>
        ''' <param name="Owner">The report.</param>
        ''' <param name="Parent">The parent reportbase.</param>
        ''' <param name="contextItem">The reportbase.</param>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Class ReportTOCItemPropertiesConverter. Inherits from ReportBasePropertiesConverter.
    ''' </summary>
    Public Class ReportTOCItemPropertiesConverter

        Inherits ReportBasePropertiesConverter

        ''' <summary>
        ''' Returns whether this converter can convert an object of one type to the type of this converter.
        ''' </summary>
        ''' <param name="context">An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that provides a format context.</param>
        ''' <param name="sourceType">A <see cref="T:System.Type" /> that represents the type you want to convert from.</param>
        ''' <returns>true if this converter can perform the conversion; otherwise, false.</returns>
        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean

            ' Answers True for every source type and ignores the context. The grid therefore
            ' treats the item as convertible from text as well as from any other type.
            Return True

        End Function

        ''' <summary>
        ''' Returns whether this converter can convert the object to the specified type, using the specified context.
        ''' </summary>
        ''' <param name="context">An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that provides a format context.</param>
        ''' <param name="destinationType">A <see cref="T:System.Type" /> that represents the type you want to convert to.</param>
        ''' <returns>true if this converter can perform the conversion; otherwise, false.</returns>
        Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean

            ' Likewise answers True for every destination type, whatever the context.
            Return True

        End Function

        ''' <summary>
        ''' Converts the given object to the type of this converter, using the specified context and culture information.
        ''' </summary>
        ''' <param name="context">An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that provides a format context.</param>
        ''' <param name="culture">The <see cref="T:System.Globalization.CultureInfo" /> to use as the current culture.</param>
        ''' <param name="value">The <see cref="T:System.Object" /> to convert.</param>
        ''' <returns>The converted object.</returns>
        Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                              ByVal culture As System.Globalization.CultureInfo,
                                              ByVal value As Object) As Object

            Return Nothing

        End Function

        ''' <summary>
        ''' Converts the given value object to the specified type, using the specified context and culture information.
        ''' </summary>
        ''' <param name="context">An <see cref="T:System.ComponentModel.ITypeDescriptorContext" /> that provides a format context.</param>
        ''' <param name="culture">A <see cref="T:System.Globalization.CultureInfo" />. If null is passed, the current culture is assumed.</param>
        ''' <param name="value">The <see cref="T:System.Object" /> to convert.</param>
        ''' <param name="destinationType">The <see cref="T:System.Type" /> to convert the <paramref name="s" /> parameter to.</param>
        ''' <returns>An <see cref="T:System.Object" /> that represents the converted value.</returns>
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext,
                                            ByVal culture As System.Globalization.CultureInfo,
                                            ByVal value As Object,
                                            ByVal destinationType As System.Type) As Object

            Return Nothing

        End Function

    End Class

    ''' <summary>
    ''' The property grid calls GetEditStyle to decide which button to show for a property. It calls
    ''' EditValue when that button is pressed, and the object EditValue returns becomes the new
    ''' property value.
    ''' </summary>
    Public Class ReportTOCItemEditor

        Inherits UITypeEditor

        ''' <summary>
        ''' Gets the edit style.
        ''' </summary>
        ''' <param name="context">The e.</param>
        ''' <returns>UITypeEditorEditStyle.</returns>
        Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle

        End Function

        ''' <summary>
        ''' Edits the value.
        ''' </summary>
        ''' <param name="context">The e.</param>
        ''' <param name="provider">The p.</param>
        ''' <param name="value">The s.</param>
        ''' <returns>System.Object.</returns>
        Public Overrides Function EditValue(
        ByVal context As ITypeDescriptorContext,
        ByVal provider As IServiceProvider,
        ByVal value As Object) As Object

        End Function

    End Class

End Namespace
