' Defines base types for report items. ReportBaseOutput adds build state to ReportBaseContext:
' which builds (HTML, PDF) include the item, an output buffer and the active data context. The
' buffer and context are marked XmlIgnore, so they are not persisted. ReportXDMValue pairs an
' arbitrary value with an order number and is the element type LoadContext returns.
' ReportBaseStyling adds a CSS class and font to ReportColour. ReportBaseTable adds size, cell
' padding and spacing, a ruler, a background and an indent to ReportTableStyle, and passes each of
' its Set* overrides unchanged to its base.
Imports ICSharpCode.TextEditor
Imports System.Xml.XPath
Imports System.Xml.Xsl
Imports System.ComponentModel
Imports Saxon.Api
Imports System.IO
Imports System.Drawing.Drawing2D
Imports ThoughtWorks.QRCode
Imports System.Net.Mail
Imports System.ComponentModel.Design
Imports System.Xml.Serialization
Imports System.Text


Namespace DataReportEngine
    ''' <summary>
    ''' XmlRoot and XmlType fix the XML element and type name as "ReportBaseOutput".
    ''' </summary>
    <Serializable, _
    XmlRoot("ReportBaseOutput"), _
    XmlType(TypeName:="ReportBaseOutput")> _
    Public Class ReportBaseOutput : Inherits ReportBaseContext

        ''' <summary>
        ''' Runtime text buffer behind Output; it is not persisted.
        ''' </summary>
        Private _Output As StringBuilder
        ''' <summary>
        ''' One field backs SetBuildOption, GetBuildOption and BuildOption, so all three read or
        ''' write the same flags.
        ''' </summary>
        Private _BuildOptions As BuildOptions
        Private _HasContext As Boolean
        ''' <summary>
        ''' Backs ActiveContext, which has no setter, so only this class can change it.
        ''' </summary>
        Private _DataContexts As ReportDataContext
        Private _HasError As Boolean
        Private _ErrorText As String

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor to recreate items from XML.
        ''' </summary>
        Public Sub New()
        End Sub

        ''' <summary>
        ''' Hands the owning Report to ReportBaseContext.
        ''' </summary>
        Public Sub New(ByVal Report As Report)
            MyBase.New(Report)
        End Sub

#Region "Methods"

        ''' <summary>
        ''' Replaces the whole flag set rather than adding to it, so to include both builds pass
        ''' HTML Or PDF.
        ''' </summary>
        Public Sub SetBuildOption(ByVal [Option] As BuildOptions)
            _BuildOptions = [Option]
        End Sub

        Public Function GetBuildOption() As BuildOptions
            Return _BuildOptions
        End Function

        ''' <summary>
        ''' The builds (HTML and / or PDF) the item is included in, as SetBuildOption and
        ''' GetBuildOption hold it.
        ''' </summary>
        <Category("Report Output"), DisplayName("Build Option"), _
        Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.")> _
        Public Property BuildOption As BuildOptions
            Get
                Return _BuildOptions
            End Get
            Set(ByVal value As BuildOptions)
                _BuildOptions = value
            End Set
        End Property

        Public Function GetOutput() As String
        End Function

        Public Function LoadContext() As List(Of ReportXDMValue)
        End Function

        Public Function GetOutput(ByVal Item As ReportBaseOutput) As String
        End Function

        Public Sub BuildTOC()
        End Sub

        Public Sub Build()
        End Sub

        Public Function ToOutput() As String
        End Function

        Public Function GetSection() As ReportSection
        End Function

        Public Function DrawText(ByVal Text As String, ByVal RenderFont As Font, _
                                  ByVal FontColor As Color, ByVal BackColor As Color) As Image
        End Function

        Public Sub WriteError(ByVal Text As String, ByVal Ex As Exception)
        End Sub

#End Region

#Region "Serializable Properties"

        ''' <summary>
        ''' Enabled and GUID are auto-implemented and are persisted to XML as public read/write
        ''' properties.
        ''' </summary>
        <Category("Report Item"), _
        DisplayName("Enabled"), _
        Description("Enables or Disables the Report Item Output.")> _
        Public Overridable Property Enabled As Boolean

        ''' <summary>
        ''' [ReadOnly](True) only blocks grid edits; code and XML deserialization can still set
        ''' GUID.
        ''' </summary>
        <Category("Report Item"), _
        DisplayName("GUID"), _
        Description("The GUID of the Report Item."), _
        [ReadOnly](True)> _
        Public Overridable Property GUID As String

#End Region

#Region "NonSerializable Properties"

        ''' <summary>
        ''' XmlIgnore keeps the buffer out of XML, and Browsable(False) keeps it out of the grid.
        ''' </summary>
        <Browsable(False), _
        XmlIgnore> _
        Public Property Output As StringBuilder
            Get
                Return _Output
            End Get
            Set(ByVal value As StringBuilder)
                _Output = value
            End Set
        End Property

        ''' <summary>
        ''' Read-only view of _HasContext, hidden from both the grid and XML.
        ''' </summary>
        <Browsable(False), _
        XmlIgnore> _
        Public ReadOnly Property HasContext As Boolean
            Get
                Return _HasContext
            End Get
        End Property

        ''' <summary>
        ''' Returns the single context held in _DataContexts, which is Nothing until it is assigned.
        ''' </summary>
        <Browsable(False), _
        XmlIgnore> _
        Public ReadOnly Property ActiveContext As ReportDataContext
            Get
                Return _DataContexts
            End Get
        End Property

#End Region

#Region "ReadOnly Properties"

        ''' <summary>
        ''' Uses the runtime type, so a derived item reports its own class name rather than
        ''' "ReportBaseOutput".
        ''' </summary>
        <Category("Report Item"), _
        DisplayName("Type Name"), _
        Description("The Type Name of the Report Item."), _
        [ReadOnly](True), _
        XmlIgnore> _
        Public ReadOnly Property TypeName As String
            Get
                Return Me.GetType().Name
            End Get
        End Property

#End Region

#Region "Enums"

        ''' <summary>
        ''' The values are auto-numbered None = 0, HTML = 1 and PDF = 2, which are distinct bits.
        ''' HTML Or PDF therefore equals 3, means both builds and prints as "HTML, PDF". None is the
        ''' default.
        ''' </summary>
        <Flags()> _
        Public Enum BuildOptions
            None
            HTML
            PDF
        End Enum

#End Region

    End Class

    ''' <summary>
    ''' Pairs an untyped value with an Order number; this class neither sorts nor checks either of
    ''' them.
    ''' </summary>
    Public Class ReportXDMValue
        Private _Order As Integer
        Private _Value As Object

        Public Property Order As Integer
            Get
                Return _Order
            End Get
            Set(ByVal value As Integer)
                _Order = value
            End Set
        End Property

        Public Property XDMValue As Object
            Get
                Return _Value
            End Get
            Set(ByVal value As Object)
                _Value = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Styling that builds on ReportColour with a CSS class name and an optional ReportFont.
    ''' </summary>
    <Serializable, _
       TypeConverter(GetType(ReportStylingPropertiesConverter))> _
    Public Class ReportBaseStyling : Inherits ReportColour

#Region "Member Variables"

        ''' <summary>
        ''' Nothing means no font style, and HasFontStyle tests only this field.
        ''' </summary>
        Private _Font As ReportFont
        Private _CSSClass As String

#End Region

#Region "Constructors"

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(ByVal Name As String, ByVal Size As Single, ByVal Style As FontStyle)
            MyBase.New()
        End Sub

#End Region

#Region "Methods"

        ''' <summary>
        ''' Adds nothing to disposal; it only passes the call to ReportColour.
        ''' </summary>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            MyBase.Dispose(disposing)
        End Sub


#End Region

#Region "Properties"

        ''' <summary>
        ''' The value is stored as given, with no check here against any list of known classes.
        ''' </summary>
        <Category("Report CSS"), _
         TypeConverter(GetType(CSSStyleClasses)), _
         Description("The Name of the CSS Style Class for the Report Item. The Style Class overrides Font styles."), _
         DisplayName("Style Class")> _
        Public Property CSSClass As String
            Get
                Return _CSSClass
            End Get
            Set(ByVal value As String)
                _CSSClass = value
            End Set
        End Property

        <Category("Report Style"), _
        Description("The Report Text Font."), _
        DisplayName("Font")> _
        Public Property Font As ReportFont
            Get
                Return _Font
            End Get
            Set(ByVal value As ReportFont)
                _Font = value
            End Set
        End Property

        ''' <summary>
        ''' Auto-implemented, hidden from the grid and not persisted to XML.
        ''' </summary>
        <XmlIgnore(), _
         Browsable(False)> _
        Public Property FontString As String

        <XmlIgnore(), _
         Browsable(False)> _
        Public ReadOnly Property HasFontStyle As Boolean
            Get
                ' True whenever a ReportFont is assigned; setting CSSClass does not change it.
                Return _Font IsNot Nothing
            End Get
        End Property

#End Region

    End Class

    ''' <summary>
    ''' XmlRoot and XmlType fix the XML name as "ReportBaseTable".
    ''' </summary>
    <Serializable(), _
    XmlRoot("ReportBaseTable"), _
    XmlType(TypeName:="ReportBaseTable")> _
    Public Class ReportBaseTable : Inherits ReportTableStyle

        ''' <summary>
        ''' Each field backs the public property of the same name below.
        ''' </summary>
        Private _Size As ReportItemSize
        Private _CellPadding As Integer
        Private _CellSpacing As Integer
        Private _HorizontalRuler As ReportHorizontalRuler
        Private _Background As ReportBackground
        Private _Indent As Integer

        Public Sub New()
            MyBase.New()
        End Sub

#Region "Methods"

        Public Function GetTableTag(Optional ByVal Full As Boolean = False) As String

        End Function

        Public Function GetImageOutput(ByVal ImagePath As String, ByVal Style As ReportTableCellStyling, Optional ByVal Flip As RotateFlipType = RotateFlipType.RotateNoneFlipNone) As String

        End Function

        Public Function GetImage(ByVal Path As String, ByVal Style As ReportTableCellStyling) As Image
        End Function

        ''' <summary>
        ''' SetReport, SetParent, SetNamespace and both SetItem overloads only call their base
        ''' versions, so setting up a table behaves exactly as it does in ReportTableStyle.
        ''' </summary>
        Public Overrides Sub SetReport(ByVal Report As Report)
            MyBase.SetReport(Report)
        End Sub

        Public Overrides Sub SetParent(ByVal Parent As ReportBase)
            MyBase.SetParent(Parent)
        End Sub

        Public Overrides Sub SetNamespace(ByVal [Namespace] As String)
            MyBase.SetNamespace([Namespace])
        End Sub

        Public Overrides Sub SetItem(ByVal Report As Report, ByVal Parent As ReportBase)
            MyBase.SetItem(Report, Parent)
        End Sub

        ''' <summary>
        ''' Same as the two-argument overload, but it also passes Data through to the base.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Report As Report, ByVal Parent As ReportBase, ByVal Data As Object)
            MyBase.SetItem(Report, Parent, Data)
        End Sub

#End Region

#Region "Serializable Properties"

        <Category("Report Table"), _
         Description("The Size of the Report Table."), _
         DisplayName("Size")> _
        Public Property Size As ReportItemSize
            Get
                Return _Size
            End Get
            Set(ByVal value As ReportItemSize)
                _Size = value
            End Set
        End Property

        ''' <summary>
        ''' CellPadding and CellSpacing accept any integer, with no range check here.
        ''' </summary>
        <Category("Report Table"), _
        Description("The Cell Padding of the Report Table."), _
        DisplayName("Cell Padding")> _
        Public Property CellPadding As Integer
            Get
                Return _CellPadding
            End Get
            Set(ByVal value As Integer)
                _CellPadding = value
            End Set
        End Property

        <Category("Report Table"), _
        Description("The Cell Spacing of the Report Table."), _
        DisplayName("Cell Spacing")> _
        Public Property CellSpacing As Integer
            Get
                Return _CellSpacing
            End Get
            Set(ByVal value As Integer)
                _CellSpacing = value
            End Set
        End Property

        <Category("Report Style"), _
        Description("The Report Horizontal Ruler either Above, Below or Both."), _
        DisplayName("Horizontal Ruler")> _
        Public Property HorizontalRuler As ReportHorizontalRuler
            Get
                Return _HorizontalRuler
            End Get
            Set(ByVal value As ReportHorizontalRuler)
                _HorizontalRuler = value
            End Set
        End Property

        ''' <summary>
        ''' Overridable, like Indent, so derived tables can supply their own background.
        ''' </summary>
        <Category("Report Table"), _
         Description("The Report Table Background Color and Image."), _
         DisplayName("Background")> _
        Public Overridable Property Background As ReportBackground
            Get
                Return _Background
            End Get
            Set(ByVal value As ReportBackground)
                _Background = value
            End Set
        End Property

#End Region

#Region "Non Serializable Properties"

        ''' <summary>
        ''' Public read/write without XmlIgnore, so XmlSerializer writes it along with the other
        ''' public properties.
        ''' </summary>
        <Category("Report Output"), _
         Description("The Report Item Indent in Px."), _
          DisplayName("Indent")> _
        Public Overridable Property Indent As Integer
            Get
                Return _Indent
            End Get
            Set(ByVal value As Integer)
                _Indent = value
            End Set
        End Property

#End Region

    End Class


End Namespace
