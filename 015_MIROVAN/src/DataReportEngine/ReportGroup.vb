' Holds report-definition classes that a property grid edits and XmlSerializer stores: a group
' container, a header built on a shared header/footer base, a horizontal ruler, and an HTML
' content file. Most members only store a value in a backing field. The real behaviour is in the
' attributes, which choose the grid category, editor, converter and XML element names.
' ReportHeader and ReportHorizontalRuler each pair a converter with an editor: the grid shows a
' fixed label, and text typed in the cell keeps the object the property already holds.
' ReportGroup's SetReport, SetParent and SetItem overrides only forward to ReportContainer, so
' group wiring happens in the base class.
Imports System.ComponentModel
Imports System.ComponentModel.Design
Imports System.ComponentModel.Design.Serialization
Imports System.Drawing.Design
Imports System.Xml.Serialization

Namespace DataReportEngine
  ''' <summary>
  ''' A container that adds a PDF page-break option and a table-of-contents entry to
  ''' ReportContainer. The XmlType and XmlRoot names make it serialize as a "ReportGroup" element.
  ''' </summary>
  <Serializable()> <XmlType(TypeName:="ReportGroup")> <XmlRoot("ReportGroup")>
  Public Class ReportGroup : Inherits ReportContainer

#Region "Private Fields and Methods"

    ''' <summary>
    ''' Backing fields with no initializer; nothing in this class assigns them except the property
    ''' setters.
    ''' </summary>
    Private _pagebreak As ReportPageBreak
    Private _toc As ReportTOCItem

#End Region

#Region "Properties"

    ''' <summary>
    ''' Plain pass-through with no validation, so any ReportPageBreak value, including Nothing, is
    ''' stored as given.
    ''' </summary>
    <CategoryAttribute("Report Output")>
    <DescriptionAttribute("The Report Group Page Break option for PDF Outputs.")>
    <DisplayName("Page Break")>
    Public Property PageBreak() As ReportPageBreak
      Get
        Return _pagebreak
      End Get
      Set(value As ReportPageBreak)
        _pagebreak = value
      End Set
    End Property


    ''' <summary>
    ''' The grid opens ReportTOCItemEditor for this value; the setter stores whatever that editor
    ''' returns.
    ''' </summary>
    <CategoryAttribute("Report Output")>
    <DescriptionAttribute("Includes the Report Item in the Report Table of Contents.")>
    <DisplayName("TOC")>
    <EditorAttribute(GetType(ReportTOCItemEditor), GetType(UITypeEditor))>
    Public Property TOC() As ReportTOCItem
      Get
        Return _toc
      End Get
      Set(value As ReportTOCItem)
        _toc = value
      End Set
    End Property

#End Region

#Region "Methods and Functions"

    ''' <summary>
    ''' Only delegates to ReportContainer, so the group adds no owner-specific setup of its own.
    ''' </summary>
    Public Overrides Sub SetReport(Owner As Report)

      MyBase.SetReport(Owner)

    End Sub

    ''' <summary>
    ''' Forwards the parent unchanged to the base class.
    ''' </summary>
    Public Overrides Sub SetParent(Parent As ReportBase)

      MyBase.SetParent(Parent)

    End Sub

    ''' <summary>
    ''' Both SetItem overloads pass every argument through as received; contextItem is not inspected
    ''' here.
    ''' </summary>
    Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase)

      MyBase.SetItem(Owner, Parent)

    End Sub

    Public Overrides Sub SetItem(Owner As Report, Parent As ReportBase, contextItem As Object)

      MyBase.SetItem(Owner, Parent, contextItem)

    End Sub

#End Region

  End Class

  ''' <summary>
  ''' Its converter makes the grid cell read "Report Header", and its editor gives the cell a modal
  ''' button.
  ''' </summary>
  <TypeConverterAttribute(GetType(ReportHeaderPropertiesConverter))>
  <Serializable>
  <XmlRoot("ReportHeader")>
  <XmlType(TypeName:="ReportHeader")>
  <Editor(GetType(ReportHeaderEditor), GetType(UITypeEditor))>
  Public Class ReportHeader
    Inherits ReportHeaderFooter

#Region "Private Fields and Methods"

    ''' <summary>
    ''' Hold the header content either as literal HTML text or as a file reference; the inherited
    ''' HTMLContent property is described as choosing between a literal and a file.
    ''' </summary>
    Private _html As String
    Private _htmlfile As ReportHTMLFile

#End Region

#Region "Properties"

    ''' <summary>
    ''' Browsable False hides this from the property grid, but as a public read/write property it is
    ''' still written by XmlSerializer.
    ''' </summary>
    <CategoryAttribute("Report Header")>
    <BrowsableAttribute(False)>
    <DescriptionAttribute("The HTML for the Report Section Header.")>
    <DisplayName("HTML")>
    <EditorAttribute(GetType(ContentEditor), GetType(UITypeEditor))>
    Public Property HTML() As String
      Get
        Return _html
      End Get
      Set(value As String)
        _html = value
      End Set
    End Property


    ''' <summary>
    ''' Hidden from the grid in the same way as HTML, yet still part of the serialized header.
    ''' </summary>
    <BrowsableAttribute(False)>
    <CategoryAttribute("Report Header")>
    <DescriptionAttribute("The Location and Source of the Report Header HTML File as specified by a URI.")>
    <DisplayName("HTML File")>
    Public Property HTMLFile() As ReportHTMLFile
      Get
        Return _htmlfile
      End Get
      Set(value As ReportHTMLFile)
        _htmlfile = value
      End Set
    End Property


#End Region

  End Class

  ''' <summary>
  ''' Controls how a ReportHeader property appears and is set in the grid.
  ''' </summary>
  Public Class ReportHeaderPropertiesConverter : Inherits ReportBasePropertiesConverter

#Region "Methods and Functions"

    ''' <summary>
    ''' Returns True for every source type, so any value the grid offers, such as the typed string,
    ''' reaches ConvertFrom.
    ''' </summary>
    Public Overrides Function CanConvertFrom(context As ComponentModel.ITypeDescriptorContext, sourceType As Type) As Boolean
      Return True
    End Function

    ''' <summary>
    ''' Returns True for every destination type; ConvertTo ignores the requested type anyway.
    ''' </summary>
    Public Overrides Function CanConvertTo(context As ComponentModel.ITypeDescriptorContext, destinationType As Type) As Boolean
      Return True
    End Function

    ''' <summary>
    ''' A ReportHeader source is returned as it is; any other value keeps the header the property
    ''' already holds. Only when there is none is a new ReportHeader with default fields returned.
    ''' </summary>
    Public Overrides Function ConvertFrom(context As ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object

      If TypeOf value Is ReportHeader Then Return value
      ' All three context parts are checked before reading the current value. For example, typing
      ' "abc" into the header cell in the grid gives a String, and the header already on the
      ' edited object is returned untouched.
      If context IsNot Nothing AndAlso context.PropertyDescriptor IsNot Nothing AndAlso context.Instance IsNot Nothing Then
        Dim oCurrent As ReportHeader = TryCast(context.PropertyDescriptor.GetValue(context.Instance), ReportHeader)
        If oCurrent IsNot Nothing Then Return oCurrent
      End If

      ' Reached when there is no context, or the property currently holds Nothing or a non-header
      ' value.
      Dim oHeader As New ReportHeader
      Return oHeader

    End Function

    ''' <summary>
    ''' Returns the same label whatever the value, including Nothing, and whatever destinationType
    ''' was requested.
    ''' </summary>
    Public Overrides Function ConvertTo(context As ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object

      Return "Report Header"

    End Function

#End Region

  End Class

  ''' <summary>
  ''' EditValue returns the value it was given without showing any dialog, so pressing the button
  ''' leaves the header unchanged.
  ''' </summary>
  Public Class ReportHeaderEditor : Inherits UITypeEditor

#Region "Methods and Functions"

    Public Overrides Function EditValue(context As ComponentModel.ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object

      Return value

    End Function

    Public Overrides Function GetEditStyle(context As ComponentModel.ITypeDescriptorContext) As UITypeEditorEditStyle

      ' Modal makes the grid draw an ellipsis button that calls EditValue.
      Return UITypeEditorEditStyle.Modal

    End Function

#End Region

  End Class

  ''' <summary>
  ''' Base for page headers and footers. It holds three text slots, the flags that pick which slots
  ''' are output, PDF font and spacing settings, expression and field lists, and a conditional rule.
  ''' </summary>
  <Serializable>
  <XmlType(TypeName:="ReportHeaderFooter")>
  <XmlRoot("ReportHeaderFooter")>
  Public Class ReportHeaderFooter : Inherits ReportItemBase

#Region "Private Fields and Methods"

    ''' <summary>
    ''' Left, center and right slot texts, each edited with ReportItemTextEditor.
    ''' </summary>
    Private _left As String
    Private _center As String
    Private _right As String
    ''' <summary>
    ''' Combination of TextOutputs flags; the default 0 means None.
    ''' </summary>
    Private _output As TextOutputs
    Private _font As String
    Private _fontsize As Double
    Private _line As Boolean
    Private _spacing As Double
    Private _expressions As ReportExpressionBaseItems
    Private _fields As ReportBaseFields
    Private _contenttype As ContentTypes
    Private _rule As String
    Private _rulename As String
    Private _ruletype As ReportCondition.RuleTypes

    ''' <summary>
    ''' Flag values are powers of two so they combine. For example, Left Or Right = 5, and (5 And
    ''' Center) = 0 shows the center slot is not selected.
    ''' </summary>
    <Flags>
    Public Enum TextOutputs
      None = 0
      Left = 1
      Center = 2
      Right = 4
    End Enum

#End Region

#Region "Properties"

    ''' <summary>
    ''' FlagEnumUIEditor edits the combination. RefreshProperties.All makes the grid re-read every
    ''' property after a change.
    ''' </summary>
    <CategoryAttribute("Report Style")>
    <DescriptionAttribute("The Output of the Text.")>
    <DisplayName("Output")>
    <EditorAttribute(GetType(FlagEnumUIEditor), GetType(UITypeEditor))>
    <RefreshProperties(RefreshProperties.All)>
    Public Property Output() As TextOutputs
      Get
        Return _output
      End Get
      Set(value As TextOutputs)
        _output = value
      End Set
    End Property


    <CategoryAttribute("Report Output")>
    <DescriptionAttribute("The Header / Footer Left Text.")>
    <DisplayName("Left Text")>
    <EditorAttribute(GetType(ReportItemTextEditor), GetType(UITypeEditor))>
    Public Property LeftText() As String
      Get
        Return _left
      End Get
      Set(value As String)
        _left = value
      End Set
    End Property


    <CategoryAttribute("Report Output")>
    <DescriptionAttribute("The Header / Footer Center Text.")>
    <DisplayName("Center Text")>
    <EditorAttribute(GetType(ReportItemTextEditor), GetType(UITypeEditor))>
    Public Property CenterText() As String
      Get
        Return _center
      End Get
      Set(value As String)
        _center = value
      End Set
    End Property


    <CategoryAttribute("Report Output")>
    <DescriptionAttribute("The Header / Footer Right Text.")>
    <DisplayName("Right Text")>
    <EditorAttribute(GetType(ReportItemTextEditor), GetType(UITypeEditor))>
    Public Property RightText() As String
      Get
        Return _right
      End Get
      Set(value As String)
        _right = value
      End Set
    End Property


    ''' <summary>
    ''' The list object is stored by reference as assigned; it is Nothing until a caller or the
    ''' deserializer sets it.
    ''' </summary>
    <CategoryAttribute("Report Item")>
    <DescriptionAttribute("The list of Report Expressions for the Report Item.")>
    <DisplayName("Expressions")>
    <ItemName("ReportExpression")>
    <TitleAttribute("Report Expressions")>
    Public Property Expressions() As ReportExpressionBaseItems
      Get
        Return _expressions
      End Get
      Set(value As ReportExpressionBaseItems)
        _expressions = value
      End Set
    End Property


    ''' <summary>
    ''' Same storage rule as Expressions: the assigned list itself is kept, and nothing creates one
    ''' by default.
    ''' </summary>
    <CategoryAttribute("Report Item")>
    <DescriptionAttribute("The list of Report Fields for the Report Item.")>
    <DisplayName("Fields")>
    <ItemName("ReportField")>
    <TitleAttribute("Report Fields")>
    Public Property Fields() As ReportBaseFields
      Get
        Return _fields
      End Get
      Set(value As ReportBaseFields)
        _fields = value
      End Set
    End Property


    ''' <summary>
    ''' Hidden from the grid but serialized; it is the literal-or-file choice a derived header pairs
    ''' with its HTML and HTMLFile values.
    ''' </summary>
    <CategoryAttribute("Report Item")>
    <DescriptionAttribute("The HTML Content Type as a Literal or a HTML File")>
    <DisplayName("HTML Type")>
    <BrowsableAttribute(False)>
    Public Property HTMLContent() As ContentTypes
      Get
        Return _contenttype
      End Get
      Set(value As ContentTypes)
        _contenttype = value
      End Set
    End Property


    ''' <summary>
    ''' The FontList converter supplies the names offered in the grid; the setter does not check the
    ''' name against that list.
    ''' </summary>
    <CategoryAttribute("Report Style")>
    <DescriptionAttribute("The Font Name for the Report PDF Header / Footer.")>
    <DisplayName("Font Name")>
    <TypeConverterAttribute(GetType(MIROVAN.ContentConvertor.FontList))>
    Public Property FontName() As String
      Get
        Return _font
      End Get
      Set(value As String)
        _font = value
      End Set
    End Property


    ''' <summary>
    ''' No range check is made, so zero or negative sizes are stored as given.
    ''' </summary>
    <CategoryAttribute("Report Style")>
    <DescriptionAttribute("The Font Size for the Report PDF Header / Footer.")>
    <DisplayName("Font Size")>
    Public Property FontSize() As Double
      Get
        Return _fontsize
      End Get
      Set(value As Double)
        _fontsize = value
      End Set
    End Property


    <CategoryAttribute("Report Style")>
    <DescriptionAttribute("The Line Seperator for the Report PDF Header / Footer.")>
    <DisplayName("Line")>
    Public Property Line() As Boolean
      Get
        Return _line
      End Get
      Set(value As Boolean)
        _line = value
      End Set
    End Property


    ''' <summary>
    ''' Stored as given with no bounds.
    ''' </summary>
    <CategoryAttribute("Report Style")>
    <DescriptionAttribute("The Content Spacing for Report PDF Header / Footer.")>
    <DisplayName("Spacing")>
    Public Property Spacing() As Double
      Get
        Return _spacing
      End Get
      Set(value As Double)
        _spacing = value
      End Set
    End Property


    ''' <summary>
    ''' The ReportDataRulesList converter supplies the choices in the grid; the chosen name is
    ''' stored as a plain string.
    ''' </summary>
    <CategoryAttribute("Report Condition")>
    <DescriptionAttribute("The Name of the Shared Conditional Rule of the Report Item.")>
    <DisplayName("Rule Name")>
    <TypeConverterAttribute(GetType(ReportDataRulesList))>
    Public Property RuleName() As String
      Get
        Return _rulename
      End Get
      Set(value As String)
        _rulename = value
      End Set
    End Property


    ''' <summary>
    ''' The rule text is edited with ReportItemRuleEditor and kept as a plain string.
    ''' </summary>
    <CategoryAttribute("Report Condition")>
    <DescriptionAttribute("The Content of the Conditional Query Rule of the Report Item.")>
    <DisplayName("Rule")>
    <EditorAttribute(GetType(ReportItemRuleEditor), GetType(UITypeEditor))>
    Public Property Rule() As String
      Get
        Return _rule
      End Get
      Set(value As String)
        _rule = value
      End Set
    End Property


    ''' <summary>
    ''' Described as XQuery or Python; the value is stored without being checked against Rule.
    ''' </summary>
    <CategoryAttribute("Report Condition")>
    <DescriptionAttribute("The Type of the Report Rule as either XQuery or Python.")>
    <DisplayName("Rule Type")>
    Public Property RuleType() As ReportCondition.RuleTypes
      Get
        Return _ruletype
      End Get
      Set(value As ReportCondition.RuleTypes)
        _ruletype = value
      End Set
    End Property

#End Region

#Region "Methods and Functions"

    ''' <summary>
    ''' Returns True without reading Rule, RuleName or RuleType, so every caller sees the header or
    ''' footer as passing its condition.
    ''' </summary>
    Public Function RuleToBoolean() As Boolean

      Return True

    End Function

#End Region

  End Class

  ''' <summary>
  ''' A horizontal rule item with a position, shade, size and HTML/PDF build selection. Like
  ''' ReportHeader, it pairs a label converter with a modal editor.
  ''' </summary>
  <Serializable()> <XmlType(TypeName:="ReportHorizontalRuler")> <XmlRoot("ReportHorizontalRuler")>
  <TypeConverterAttribute(GetType(ReportHorizontalRulerPropertiesConverter))>
  <Editor(GetType(ReportHorizontalRulerEditor), GetType(UITypeEditor))>
  Public Class ReportHorizontalRuler : Inherits ReportItemRuleBase

#Region "Private Fields and Methods"

    ''' <summary>
    ''' All four fields are unset until assigned; the enum fields therefore start at their zero
    ''' members.
    ''' </summary>
    Private _buildoption As ReportBaseOutput.BuildOptions
    Private _position As RulerPositions
    Private _noshade As Boolean
    Private _size As ReportItemSize

    ''' <summary>
    ''' Not a flags enum: Both is its own value 2, whereas Below Or Above would give 1, which is
    ''' Above.
    ''' </summary>
    Public Enum RulerPositions
      Below = 0
      Above = 1
      Both = 2
    End Enum

#End Region

#Region "Properties"


    <CategoryAttribute("Report Style")>
    <DescriptionAttribute("The Position of the Horizontal Ruler either Below, Above or Both.")>
    <DisplayName("Ruler Position")>
    Public Property Position() As RulerPositions
      Get
        Return _position
      End Get
      Set(value As RulerPositions)
        _position = value
      End Set
    End Property


    ''' <summary>
    ''' Stored flag only; nothing in this class reads it.
    ''' </summary>
    <CategoryAttribute("Report Style")>
    <DescriptionAttribute("The 'No Shade' option for the Horizontal Ruler.")>
    <DisplayName("Ruler No Shade")>
    Public Property NoShade() As Boolean
      Get
        Return _noshade
      End Get
      Set(value As Boolean)
        _noshade = value
      End Set
    End Property


    ''' <summary>
    ''' Reference kept as assigned; it is Nothing until set.
    ''' </summary>
    <CategoryAttribute("Report Style")>
    <DescriptionAttribute("The Size of the Report Horizontal Ruler.")>
    <DisplayName("Ruler Size")>
    Public Property Size() As ReportItemSize
      Get
        Return _size
      End Get
      Set(value As ReportItemSize)
        _size = value
      End Set
    End Property


    ''' <summary>
    ''' Flags from ReportBaseOutput.BuildOptions, so HTML and PDF can be chosen together.
    ''' RefreshProperties.All re-reads the grid after each change.
    ''' </summary>
    <CategoryAttribute("Report Output")>
    <DescriptionAttribute("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.")>
    <DisplayName("Build Option")>
    <EditorAttribute(GetType(FlagEnumUIEditor), GetType(UITypeEditor))>
    <RefreshProperties(RefreshProperties.All)>
    Public Property BuildOption() As ReportBaseOutput.BuildOptions
      Get
        Return _buildoption
      End Get
      Set(value As ReportBaseOutput.BuildOptions)
        _buildoption = value
      End Set
    End Property

#End Region

#Region "Methods and Functions"

    ''' <summary>
    ''' Returns String.Empty whatever the ruler's settings are.
    ''' </summary>
    Public Function ToOutput() As String

      Return String.Empty

    End Function

#End Region

  End Class

  ''' <summary>
  ''' Gives ruler properties the same grid behaviour as ReportHeaderPropertiesConverter.
  ''' </summary>
  Public Class ReportHorizontalRulerPropertiesConverter : Inherits ReportBasePropertiesConverter

#Region "Methods and Functions"

    ''' <summary>
    ''' Returns True for any source type, so the grid's typed text is passed to ConvertFrom.
    ''' </summary>
    Public Overrides Function CanConvertFrom(context As ComponentModel.ITypeDescriptorContext, sourceType As Type) As Boolean
      Return True
    End Function

    ''' <summary>
    ''' Returns True for any destination type; ConvertTo always produces the label.
    ''' </summary>
    Public Overrides Function CanConvertTo(context As ComponentModel.ITypeDescriptorContext, destinationType As Type) As Boolean
      Return True
    End Function

    ''' <summary>
    ''' A ruler source is returned as it is; any other value keeps the ruler the property already
    ''' holds. Only when there is none is the result a new ruler with default fields: Position Below,
    ''' NoShade False and an empty BuildOption.
    ''' </summary>
    Public Overrides Function ConvertFrom(context As ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object) As Object

      If TypeOf value Is ReportHorizontalRuler Then Return value
      ' When a ruler is already assigned, a typed string leaves that same instance in place rather
      ' than replacing it.
      If context IsNot Nothing AndAlso context.PropertyDescriptor IsNot Nothing AndAlso context.Instance IsNot Nothing Then
        Dim oCurrent As ReportHorizontalRuler = TryCast(context.PropertyDescriptor.GetValue(context.Instance), ReportHorizontalRuler)
        If oCurrent IsNot Nothing Then Return oCurrent
      End If

      Dim oHRule As New ReportHorizontalRuler
      Return oHRule

    End Function

    ''' <summary>
    ''' Fixed cell label, independent of the value and the requested type.
    ''' </summary>
    Public Overrides Function ConvertTo(context As ComponentModel.ITypeDescriptorContext, culture As Globalization.CultureInfo, value As Object, destinationType As Type) As Object

      Return "Report Horizontal Ruler"

    End Function

#End Region

  End Class

  ''' <summary>
  ''' Returns the incoming value unchanged and shows no dialog.
  ''' </summary>
  Public Class ReportHorizontalRulerEditor : Inherits UITypeEditor

#Region "Methods and Functions"

    Public Overrides Function EditValue(context As ComponentModel.ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object

      Return value

    End Function

    ''' <summary>
    ''' Modal makes the grid draw an ellipsis button for the ruler.
    ''' </summary>
    Public Overrides Function GetEditStyle(context As ComponentModel.ITypeDescriptorContext) As UITypeEditorEditStyle

      Return UITypeEditorEditStyle.Modal

    End Function

#End Region

  End Class

  ''' <summary>
  ''' A content file specialised for HTML; its converter is ReportContentFilePropertiesConverter
  ''' rather than a converter of its own.
  ''' </summary>
  <Serializable()> <XmlType(TypeName:="ReportHTMLFile")> <XmlRoot("ReportHTMLFile")>
  <Editor(GetType(ReportHTMLFileEditor), GetType(UITypeEditor))>
  <TypeConverterAttribute(GetType(ReportContentFilePropertiesConverter))>
  Public Class ReportHTMLFile : Inherits ReportContentFile

    ''' <summary>
    ''' The getter and setter only forward to ReportContentFile. The override exists to attach the
    ''' HTML/HTM file-dialog filter and ContentFilenameEditor, and XmlIgnore keeps DataURI out of
    ''' XmlSerializer output.
    ''' </summary>
    <CategoryAttribute("Report File")>
    <DefaultValueAttribute(True)>
    <DescriptionAttribute("The Location of the File as a Literal URI.")>
    <FileDialogFilterAttribute("HTML files (*.html)|*.html|HTM files (*.htm)|*.htm|All files (*.*)|*.*")>
    <DisplayName("URI File")>
    <EditorAttribute(GetType(ContentFilenameEditor), GetType(UITypeEditor))>
    <XmlIgnore>
    Public Overrides Property DataURI() As DataURIBuilder
      Get
        Return MyBase.DataURI
      End Get
      Set(value As DataURIBuilder)
        MyBase.DataURI = value
      End Set
    End Property

  End Class

End Namespace
