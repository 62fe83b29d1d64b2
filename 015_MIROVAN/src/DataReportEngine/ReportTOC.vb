' Declares the report's table-of-contents section, which the designer edits in a property grid and
' XmlSerializer persists, together with its grid converter, two UI editors, a per-section PDF page
' record and a TOC index type. ReportTOC derives from ReportSectionBase and overrides its build,
' output and owner/parent wiring members. Its properties carry Category, DisplayName and
' Description attributes for the grid, and XmlIgnore where a value is kept out of XML. PDFSection
' records sit in a string-keyed dictionary that ReportTOC exposes only to friend code. As written,
' every getter returns a constant and every setter and method body is empty.
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Drawing.Design

Imports MIROVAN.DataReportEngine.HTML
Imports System.Text

Namespace DataReportEngine
    ''' <summary>
    ''' XmlType and XmlRoot fix the serialized element name at "ReportTOC" whatever the class is
    ''' later called. The TypeConverter attribute links the grid to ReportTOCPropertiesConverter.
    ''' </summary>
    <Serializable()> <XmlType("ReportTOC")> <XmlRoot("ReportTOC")> <TypeConverter(GetType(ReportTOCPropertiesConverter))> Public Class ReportTOC
        Inherits ReportSectionBase

#Region "Members"

#Region "Style"

#Region "Public Style"

        ''' <summary>
        ''' Text form of the split color, kept beside m_SplitColor because only the string property
        ''' is written to XML.
        ''' </summary>
        Private m_HTMLSplitColor As String

        Private m_SplitColor As Color

        Private m_Contents As StringBuilder

        ''' <summary>
        ''' PDF section page records keyed by a string, surfaced through the Friend PDFSections
        ''' property.
        ''' </summary>
        Private m_PDFSections As Dictionary(Of String, PDFSection)

#End Region

#Region "Friend Code"

        Private m_Hidden As Boolean

        Private m_IncludeItem As IncludeItems

        Private m_PageNumbers As Boolean

        Private m_PageIndexed As Boolean

        Private m_HTMLLayout As HTMLLayouts

        Private m_SplitWidth As Integer

        Private m_PDFLayout As PDFLayouts

        Private m_VAlign As VALIGN

        Private m_Styling As ReportTableCellStyling

        Private m_StyleName As String

        Private m_Title As ReportParagraphing

        Private m_Description As ReportParagraphing

        Private m_Index As ReportTOCIndex

        Private m_Footnote As ReportParagraphing

        Private m_SectionSpacing As Integer

        Private m_Padding As Integer

#End Region

#End Region

#End Region

#Region "Properties"

#Region "Design"

#Region "Public Design"

        ''' <summary>
        ''' Excluded from both XML and the grid. The getter returns True and the setter discards its
        ''' value, so a TOC reports itself hidden whatever is assigned.
        ''' </summary>
        <XmlIgnore> <Browsable(False)> Public Overrides Property Hidden As Boolean
            Get
                Return True

            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' FlagEnumUIEditor lets the grid combine several IncludeItems flags. RefreshProperties.All
        ''' makes the grid re-read every property after a change. The getter returns Nothing, which
        ''' for this enum is 0, the All member.
        ''' </summary>
        <Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))> <Category("Report TOC"), RefreshProperties(RefreshProperties.All), DisplayName("Include Items"), Description("The Report Items to Include in the TOC.")> Public Property IncludeItem As IncludeItems
            Get
                Return Nothing

            End Get
            Set(ByVal value As IncludeItems)

            End Set
        End Property

        <Category("Report TOC"), DisplayName("Page Numbers"), Description("The option to Include and Index PDF Section Page Numbers for the Report Table of Contents.")> Public Property PageNumbers As Boolean
            Get
                Return True

            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        <DisplayName("Page Indexed"), Category("Report TOC"), Description("The option to Index the Report Table of Contents.")> Public Property PageIndexed As Boolean
            Get
                Return True

            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' Auto-implemented override, so the value lives in a backing field of this class and not
        ''' in the base implementation; only the attributes differ for the grid.
        ''' </summary>
        <TitleAttribute("Report TOC")> <DisplayName("Report Items"), Description("The list of Report Items for the Report TOC."), Browsable(True), Category("Report TOC")> Public Overrides Property ReportItems As ReportItems

#End Region

#End Region

#Region "Code"

#Region "Public Code"

        ''' <summary>
        ''' Every member after All is a distinct power of two, so members combine with Or, e.g.
        ''' Section Or Paragraph = 1 + 4 = 5. All is 0, meaning no bits set: (x And All) is always
        ''' 0, and Enum.HasFlag(All) returns True for any value, so All has to be tested by
        ''' equality.
        ''' </summary>
        <Flags()> Public Enum IncludeItems
            All = 0
            Section = 1
            Group = 2
            Paragraph = 4
            Image = 8
            DataTable = 16
            DataTree = 32
            PivotTable = 64
            Chart = 128
            Table = 256
            Calendar = 512
            DataSheet = 1024
            Drawing = 2048
            Text = 4096
            SubReport = 8192
        End Enum

        ''' <summary>
        ''' [End] is bracketed because End is a Visual Basic keyword. The default value, 0, is Left.
        ''' </summary>
        Public Enum HTMLLayouts
            Left = 0
            Right = 1
            Start = 2
            [End] = 3
        End Enum

        ''' <summary>
        ''' Two PDF placements; the default, 0, is Start.
        ''' </summary>
        Public Enum PDFLayouts
            Start = 0
            [End] = 1
        End Enum

        ''' <summary>
        ''' Runtime-only buffer, hidden from the grid and kept out of XML.
        ''' </summary>
        <XmlIgnore> <Browsable(False)> Public Property Contents As StringBuilder
            Get
                Return Nothing

            End Get
            Set(ByVal value As StringBuilder)

            End Set
        End Property

        ''' <summary>
        ''' Returning Nothing yields the enum default, Left.
        ''' </summary>
        <Category("Report TOC"), Description("The HTML Layout Option for the Report Table of Contents."), DisplayName("HTML Layout")> Public Property HTMLLayout As HTMLLayouts
            Get
                Return Nothing

            End Get
            Set(ByVal value As HTMLLayouts)

            End Set
        End Property

        <Description("The Side Splitter Width for the HTML Report Table of Contents."), Category("Report TOC"), DisplayName("Split Width")> Public Property SplitWidth As Integer
            Get
                Return 0

            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

        ''' <summary>
        ''' Not shown in the grid but serialized; because SplitColor is XmlIgnore'd, this string is
        ''' the only persisted form of the split color.
        ''' </summary>
        <Browsable(False)> Public Property HTMLSplitColor As String
            Get
                Return Nothing

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' Color is a structure, so Nothing here yields Color.Empty, not a null reference.
        ''' </summary>
        <XmlIgnore> <Category("Report TOC"), Description("The Report Table of Contents Split Color."), DisplayName("Split Color")> Public Property SplitColor As Color
            Get
                Return Nothing

            End Get
            Set(ByVal value As Color)

            End Set
        End Property

        ''' <summary>
        ''' Nothing yields PDFLayouts.Start (0).
        ''' </summary>
        <Description("The PDF Layout Option for the Report Table of Contents."), DisplayName("PDF Layout"), Category("Report TOC")> Public Property PDFLayout As PDFLayouts
            Get
                Return Nothing

            End Get
            Set(ByVal value As PDFLayouts)

            End Set
        End Property

        ''' <summary>
        ''' Listed under "Report Style" in the grid rather than "Report TOC".
        ''' </summary>
        <DisplayName("Vertical Align"), Category("Report Style"), Description("The Vertical Alignment of the Table of Contents in the Report.")> Public Property VAlign As VALIGN
            Get
                Return Nothing

            End Get
            Set(ByVal value As VALIGN)

            End Set
        End Property

        ''' <summary>
        ''' ReportTableCellStylingEditor supplies the grid's edit UI for this value.
        ''' </summary>
        <Description("The Styling of the Report Table Cell."), Editor(GetType(ReportTableCellStylingEditor), GetType(UITypeEditor)), Category("Report Style"), DisplayName("Styling")> Public Property Styling As ReportTableCellStyling
            Get
                Return Nothing

            End Get
            Set(ByVal value As ReportTableCellStyling)

            End Set
        End Property

        ''' <summary>
        ''' ReportStylesList serves as the grid's converter for this string.
        ''' </summary>
        <Description("The Style Name of the Report Text."), TypeConverter(GetType(ReportStylesList)), DisplayName("Style Name"), Category("Report Style")> Public Property StyleName As String
            Get
                Return Nothing

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' Title, Description and Footnote share the same converter and editor pair, so all three
        ''' edit the same way in the grid.
        ''' </summary>
        <Description("The option to Display a Title Paragraph for the Report Table of Contents."), TypeConverter(GetType(ReportParagraphPropertiesConverter)), Editor(GetType(ReportParagraphingEditor), GetType(UITypeEditor)), Category("Report TOC"), DisplayName("Title")> Public Property Title As ReportParagraphing
            Get
                Return Nothing

            End Get
            Set(ByVal value As ReportParagraphing)

            End Set
        End Property

        <Category("Report TOC"), TypeConverter(GetType(ReportParagraphPropertiesConverter)), Editor(GetType(ReportParagraphingEditor), GetType(UITypeEditor)), Description("The option to Display a Description Paragraph for the Report Table of Contents."), DisplayName("Description")> Public Property Description As ReportParagraphing
            Get
                Return Nothing

            End Get
            Set(ByVal value As ReportParagraphing)

            End Set
        End Property

        ''' <summary>
        ''' No Editor or TypeConverter here; the grid takes them from the attributes declared on
        ''' ReportTOCIndex itself.
        ''' </summary>
        <Category("Report TOC"), DisplayName("Indexing"), Description("The option to Display an Index for the Report Table of Contents.")> Public Property Index As ReportTOCIndex
            Get
                Return Nothing

            End Get
            Set(ByVal value As ReportTOCIndex)

            End Set
        End Property

        <Category("Report TOC"), Description("The option to Display a Footnote Paragraph for the Report Table of Contents."), DisplayName("Footnote"), Editor(GetType(ReportParagraphingEditor), GetType(UITypeEditor)), TypeConverter(GetType(ReportParagraphPropertiesConverter))> Public Property Footnote As ReportParagraphing
            Get
                Return Nothing

            End Get
            Set(ByVal value As ReportParagraphing)

            End Set
        End Property

        ''' <summary>
        ''' Integer spacing; the getter returns 0.
        ''' </summary>
        <Description("The Spacing between the Report Sections in the Report Table of Contents."), DisplayName("Section Spacing"), Category("Report TOC")> Public Property SectionSpacing As Integer
            Get
                Return 0

            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

        <Category("Report TOC"), DisplayName("Padding"), Description("The Report TOC Padding.")> Public Property Padding As Integer
            Get
                Return 0

            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

        ''' <summary>
        ''' Read-only, excluded from grid and XML, and always True as written.
        ''' </summary>
        <Browsable(False)> <XmlIgnore> Public ReadOnly Property HasSplitColor As Boolean
            Get
                Return True

            End Get
        End Property

#End Region

#Region "Friend Code"

        ''' <summary>
        ''' Friend, so only code in this assembly reaches the section dictionary.
        ''' </summary>
        <Browsable(False)> <XmlIgnore> Friend ReadOnly Property PDFSections As Dictionary(Of String, PDFSection)
            Get
                Return Nothing

            End Get
        End Property

#End Region

#End Region

#End Region

#Region "Constructor"

        ''' <summary>
        ''' A public parameterless constructor is required for XmlSerializer to create the object
        ''' when reading XML.
        ''' </summary>
        Public Sub New()

        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)

        End Sub

#End Region

#Region "Methods"

#Region "Public Methods"

#Region "Public MustOverride Methods"

        ''' <summary>
        ''' Build, ToOutput, SetReport, SetParent and SetItem fulfil the MustOverride contract of
        ''' ReportSectionBase.
        ''' </summary>
        Public Overrides Sub Build()

        End Sub

        ''' <summary>
        ''' Returns Nothing, so callers that concatenate output receive no text from this section.
        ''' </summary>
        Public Overrides Function ToOutput() As String
            Return Nothing
        End Function

        Public Overrides Sub SetReport(ByVal Owner As Report)

        End Sub

        Public Overrides Sub SetParent(ByVal Parent As ReportBase)

        End Sub

        ''' <summary>
        ''' Takes owner and parent in one call; the body does not pass them on to SetReport or
        ''' SetParent.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

        End Sub

#End Region

        Public Overrides Function ToString() As String
            ' Returns Nothing rather than a name, so a grid or list showing this object has no
            ' text for it.
            Return Nothing
        End Function

#End Region

#End Region

    End Class

    ''' <summary>
    ''' CanConvertFrom answers True for any source type while ConvertFrom returns Nothing, so an
    ''' accepted conversion still produces no object.
    ''' </summary>
    Public Class ReportTOCPropertiesConverter : Inherits ReportBasePropertiesConverter

#Region "Public Methods"

        Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As Type) As Boolean
            Return True

        End Function

        Public Overrides Function CanConvertTo(ByVal context As ITypeDescriptorContext, ByVal destinationType As Type) As Boolean
            ' Uses the function-name assignment form; the effect is the same as Return True.
            CanConvertTo = True

        End Function

        Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
            ConvertFrom = Nothing

        End Function

        Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
            Return Nothing

        End Function


#End Region

    End Class

    ''' <summary>
    ''' UITypeEditorEditStyle.None tells the property grid to show no button or drop-down, so the
    ''' grid never opens EditValue for this editor.
    ''' </summary>
    Public Class ReportTOCEditor : Inherits UITypeEditor

#Region "Public Methods"

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            GetEditStyle = UITypeEditorEditStyle.None

        End Function

        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
            EditValue = Nothing

        End Function

#End Region

    End Class

    ''' <summary>
    ''' Page bookkeeping for one PDF section: an identifier string, an index and start, count and
    ''' end page numbers.
    ''' </summary>
    Public Class PDFSection

#Region "Members"

        Private m_GUID As String

        Private m_Index As Integer

        Private m_StartPage As Integer

        Private m_PageCount As Integer

        Private m_EndPage As Integer

#End Region

#Region "Properties"

        ''' <summary>
        ''' String identifier; the getter returns Nothing.
        ''' </summary>
        Public Property GUID As String
            Get
                Return Nothing

            End Get
            Set(ByVal value As String)

            End Set
        End Property

        Public Property Index As Integer
            Get
                Return 0

            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

        ''' <summary>
        ''' StartPage, PageCount and EndPage are stored separately; nothing here derives one from
        ''' the others.
        ''' </summary>
        Public Property StartPage As Integer
            Get
                Return 0

            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

        Public Property PageCount As Integer
            Get
                Return 0

            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

        Public Property EndPage As Integer
            Get
                Return 0

            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

#End Region

#Region "Constructor"

        Public Sub New()

        End Sub

#End Region

#Region "Public Methods"

        ''' <summary>
        ''' Has an empty body, so the fields keep their values.
        ''' </summary>
        Public Sub Clear()

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Extends ReportItemIndex with a minor increment. The Editor and TypeConverter attributes here
    ''' are what the ReportTOC.Index property uses in the grid.
    ''' </summary>
    <Serializable()> <Editor(GetType(ReportTOCIndexEditor), GetType(UITypeEditor))> <TypeConverter(GetType(ReportItemIndexPropertiesConverter))> Public Class ReportTOCIndex
        Inherits ReportItemIndex

#Region "Members"

        Private m_MinorIncrement As Single

#End Region

#Region "Constructor"

        Public Sub New()

        End Sub

#End Region

#Region "Properties"

        ''' <summary>
        ''' Single-precision increment; the getter returns 0.
        ''' </summary>
        <Category("Report Index"), Description("The Minor Increment Value for the Report Item Index."), DisplayName("Minor Increment")> Public Property MinorIncrement As Single
            Get
                Return 0

            End Get
            Set(ByVal value As Single)

            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' Returns EditStyle None like ReportTOCEditor, so the grid offers no edit UI for
    ''' ReportTOCIndex values.
    ''' </summary>
    Public Class ReportTOCIndexEditor : Inherits UITypeEditor

#Region "Public Methods"

        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle
            GetEditStyle = UITypeEditorEditStyle.None

        End Function

        Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
            EditValue = Nothing

        End Function

#End Region

    End Class

End Namespace
