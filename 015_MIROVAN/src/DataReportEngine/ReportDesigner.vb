' Defines the designer-side model for report tables: a table with styling and CSS names for
' ordinary and alternate rows, a border with dark and light colours, a table cell that holds
' nested report items, cell images and their typed collections, and cell styling with size,
' alignment and no-wrap. The classes carry XML serialization attributes and property-grid
' metadata, so CategoryAttribute, DisplayName and DescriptionAttribute group and label each value,
' and TypeConverter and Editor attributes link properties to the converter and editor classes. A
' cell's SetReport, SetParent and SetNamespace store the value on the cell and pass it to its
' ReportItems collection when that collection exists. The cell's link to its table is set only
' through SetTable and is not persisted. ToOutput runs Build and then returns the inherited
' strOutput buffer, which Clear empties.
#Region "Imports"

Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Xml.Serialization
Imports MIROVAN.DataReportEngine.HTML
Imports System.Web
Imports System.Globalization

#End Region

Namespace DataReportEngine

#Region "Report Table Classes"

    ''' <summary>
    ''' Extends ReportBaseTable with row and alternate-row appearance. XmlType and XmlRoot fix the
    ''' serialized element name to ReportTableBase.
    ''' </summary>
    <Serializable()> _
    <XmlType("ReportTableBase")> _
    <XmlRoot("ReportTableBase")> _
    Public Class ReportTableBase
        Inherits ReportBaseTable

        ''' <summary>
        ''' XmlSerializer needs a public parameterless constructor; every row field starts as
        ''' Nothing until it is assigned.
        ''' </summary>
        Public Sub New()

        End Sub

#Region "Table Properties"

#Region "Style Class"

        ''' <summary>
        ''' Backs the overridden CSSClass. The TypeConverter attribute routes property-grid editing
        ''' of this name through CSSStyleClasses.
        ''' </summary>
        Private _cssClass As String
        ''' <summary>
        ''' The Name of the CSS Style Class for the Report Table. The Style Class overrides Font styles.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report CSS")> _
        <DisplayName("Table Style Class")> _
        <DescriptionAttribute("The Name of the CSS Style Class for the Report Table. The Style Class overrides Font styles.")> _
        <TypeConverter(GetType(CSSStyleClasses))> _
        Public Overrides Property CSSClass As String
            Get
                Return _cssClass
            End Get
            Set(ByVal Value As String)
                _cssClass = Value
            End Set
        End Property


#End Region

#Region "Row Styling"

        ''' <summary>
        ''' RowStyling and AltRowStyling share the ReportTableCellStyling type and its editor. That
        ''' editor's GetEditStyle returns None, so the grid shows no edit button for either
        ''' property.
        ''' </summary>
        Private _rowStyling As ReportTableCellStyling
        ''' <summary>
        ''' The Row Styling for the Report Table.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Row Styling")> _
        <Category("Report Style")> _
        <DescriptionAttribute("The Row Styling for the Report Table.")> _
        <Editor(GetType(ReportTableCellStylingEditor), GetType(UITypeEditor))> _
        Public Property RowStyling As ReportTableCellStyling
            Get
                Return _rowStyling
            End Get
            Set(ByVal Value As ReportTableCellStyling)
                _rowStyling = Value
            End Set
        End Property

#End Region

#Region "Row CSS Class"

        ''' <summary>
        ''' Holds the CSS class name for ordinary rows, kept separately from the table's own
        ''' CSSClass.
        ''' </summary>
        Private _rowCssClass As String
        ''' <summary>
        ''' The Name of the Row CSS Style Class for the Report Table. The Style Class overrides Font styles.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report CSS")> _
        <DisplayName("Row Style Class")> _
        <DescriptionAttribute("The Name of the Row CSS Style Class for the Report Table. The Style Class overrides Font styles.")> _
        <TypeConverter(GetType(CSSStyleClasses))> _
        Public Property RowCSSClass As String
            Get
                Return _rowCssClass
            End Get
            Set(ByVal Value As String)
                _rowCssClass = Value
            End Set
        End Property

#End Region

#Region "Row Style Name"

        ''' <summary>
        ''' Holds a style name for ordinary rows, edited through the ReportStylesList converter. It
        ''' is stored independently of RowStyling, and nothing here keeps the two in step.
        ''' </summary>
        Private _rowStyleName As String
        ''' <summary>
        ''' The Style Name of the Report Row.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report Style")> _
        <DisplayName("Row Style Name")> _
        <DescriptionAttribute("The Style Name of the Report Row.")> _
        <TypeConverter(GetType(ReportStylesList))> _
        Public Property RowStyleName As String
            Get
                Return _rowStyleName
            End Get
            Set(ByVal Value As String)
                _rowStyleName = Value
            End Set
        End Property

#End Region

#Region "Row Style"

        ''' <summary>
        ''' Holds styling for alternate rows. It is a separate object from RowStyling, so changing
        ''' one does not affect the other.
        ''' </summary>
        Private _altRowStyling As ReportTableCellStyling
        ''' <summary>
        ''' The Alternate Row Styling for the Report Table.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <DisplayName("Alt Row Styling")> _
        <Category("Report Style")> _
        <DescriptionAttribute("The Alternate Row Styling for the Report Table.")> _
        <Editor(GetType(ReportTableCellStylingEditor), GetType(UITypeEditor))> _
        Public Property AltRowStyling As ReportTableCellStyling
            Get
                Return _altRowStyling
            End Get
            Set(ByVal Value As ReportTableCellStyling)
                _altRowStyling = Value
            End Set
        End Property

#End Region

#Region "Alt Row CSS Class"

        ''' <summary>
        ''' Holds the CSS class name for alternate rows, mirroring RowCSSClass.
        ''' </summary>
        Private _altRowCssClass As String
        ''' <summary>
        ''' The Name of the Alt Row CSS Style Class for the Report Table. The Style Class overrides Font styles.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report CSS")> _
        <DisplayName("Alt Row Style Class")> _
        <DescriptionAttribute("The Name of the Alt Row CSS Style Class for the Report Table. The Style Class overrides Font styles.")> _
        <TypeConverter(GetType(CSSStyleClasses))> _
        Public Property AltRowCSSClass As String
            Get
                Return _altRowCssClass
            End Get
            Set(ByVal Value As String)
                _altRowCssClass = Value
            End Set
        End Property

#End Region

#Region "Alt Row Style Name"

        ''' <summary>
        ''' Holds the style name for alternate rows, mirroring RowStyleName.
        ''' </summary>
        Private _altRowStyleName As String
        ''' <summary>
        ''' The Style Name of the Alternate Report Row.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report Style")> _
        <DisplayName("Alt Row Style Name")> _
        <DescriptionAttribute("The Style Name of the Alternate Report Row.")> _
        <TypeConverter(GetType(ReportStylesList))> _
        Public Property AltRowStyleName As String
            Get
                Return _altRowStyleName
            End Get
            Set(ByVal Value As String)
                _altRowStyleName = Value
            End Set
        End Property

#End Region

#End Region

#Region "Setting Methods"

        ''' <summary>
        ''' RowStyling and AltRowStyling are not given the report, parent or namespace here.
        ''' </summary>
        Public Overrides Sub SetReport(Owner As Report)
            ' Only the base class receives the owner.
            MyBase.SetReport(Owner)

        End Sub


        ''' <summary>
        ''' Forwards the parent to the base class only.
        ''' </summary>
        Public Overrides Sub SetParent(ByVal Parent As ReportBase)
            MyBase.SetParent(Parent)
        End Sub

        ''' <summary>
        ''' Overriding with an empty body means a namespace passed to this table is neither stored
        ''' nor handed to the base class.
        ''' </summary>
        Public Overrides Sub SetNamespace(ByVal e As String)

        End Sub

        ''' <summary>
        ''' Both SetItem overloads are empty, so neither the owner nor the parent reaches the base
        ''' through them; SetReport and SetParent are the calls that pass these values on.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase)

        End Sub

        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Keeps each border colour twice, as a Color for the property grid and as an HTML string
    ''' hidden from the grid. Because ColorDark and ColorLight are XmlIgnore, only the string forms
    ''' are written to XML. Nothing in this class copies between the two forms, so callers must keep
    ''' them consistent.
    ''' </summary>
    <Serializable()> _
    <TypeConverter(GetType(ReportTableBorderPropertiesConverter))> _
    Public Class ReportTableBorder
        Inherits ReportBorder


        Public Sub New()

        End Sub

#Region "Colors"

#Region "Table Border Color Dark"

        ''' <summary>
        ''' Holds the serialized HTML form of the dark colour. Browsable(False) hides it from the
        ''' property grid.
        ''' </summary>
        Private _htmlColorDark As String

        <Browsable(False)>
        Public Property HTMLColorDark As String
            Get
                Return _htmlColorDark
            End Get
            Set(value As String)
                _htmlColorDark = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the grid-editable dark colour. It is excluded from XML, so it is not restored when
        ''' a report is loaded.
        ''' </summary>
        Private _colorDark As Color
        ''' <summary>
        ''' The Report Dark Border Color.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Border")> _
        <DisplayName("Border Color Dark")> _
        <DescriptionAttribute("The Report Dark Border Color.")> _
        <XmlIgnore()> _
        Public Property ColorDark As Color
            Get
                Return _colorDark
            End Get
            Set(value As Color)
                _colorDark = value
            End Set
        End Property

#End Region

#Region "Table Border Color Light"

        ''' <summary>
        ''' Holds the serialized HTML form of the light colour, hidden from the grid.
        ''' </summary>
        Private _htmlColorLight As String

        <Browsable(False)>
        Public Property HTMLColorLight As String
            Get
                Return _htmlColorLight
            End Get
            Set(value As String)
                _htmlColorLight = value
            End Set
        End Property

        ''' <summary>
        ''' Holds the grid-editable light colour. Like ColorDark, it is not written to XML.
        ''' </summary>
        Private _colorLight As Color
        ''' <summary>
        ''' The Report Light Border Color.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Border")> _
        <DisplayName("Border Color Light")> _
        <DescriptionAttribute("The Report Light Border Color.")> _
        <XmlIgnore()> _
        Public Property ColorLight As Color
            Get
                Return _colorLight
            End Get
            Set(value As Color)
                _colorLight = value
            End Set
        End Property

#End Region

#End Region

        ''' <summary>
        ''' Overrides Clear with an empty body, so both colours and both HTML strings keep their
        ''' values.
        ''' </summary>
        Public Overrides Sub Clear()

        End Sub

    End Class

    ''' <summary>
    ''' Derives from ExpandableObjectConverter, so the property grid shows a border as an expandable
    ''' node listing its sub-properties.
    ''' </summary>
    Public Class ReportTableBorderPropertiesConverter
        Inherits ExpandableObjectConverter

        Public Sub New()

        End Sub

        ''' <summary>
        ''' Defers to the base for source types, while CanConvertTo returns True for every target
        ''' type.
        ''' </summary>
        Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

            Return MyBase.CanConvertFrom(context, sourceType)

        End Function

        Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean

            ' Returns True for any destination type, including types for which ConvertTo then
            ' yields Nothing.
            Return True

        End Function

        '  Overrides ConvertTo method
        Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

            ' Returns Nothing for every value and target type, so any text requested for the
            ' collapsed border entry is Nothing.
            Return Nothing

        End Function

    End Class
#End Region

#Region "Report Cell Styling"

    ''' <summary>
    ''' Represents one table cell. It holds styling, CSS and style names, a column span, a
    ''' background image and a nested ReportItems collection, and keeps a runtime link to its owning
    ''' table.
    ''' </summary>
    <Serializable()> _
    Public Class ReportTableCell
        Inherits ReportItemOutput

        ''' <summary>
        ''' NonSerialized keeps this link out of binary serialization. ReportTable is read-only and
        ''' XmlIgnore, so the link is not stored in XML either and must be restored with SetTable
        ''' after loading.
        ''' </summary>
        <NonSerialized()> _
        Private _reportTable As ReportTabling
        ''' <summary>
        ''' This Protected Friend field is separate from the Styling property. No code in this class
        ''' assigns it.
        ''' </summary>
        Protected Friend RowStyling As ReportTableCellStyling

        Public Sub New()

        End Sub

#Region "Report Styling"

        ''' <summary>
        ''' The Styling of the Report Table Cell.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report Style")> _
        <DisplayName("Styling")> _
        <DescriptionAttribute("The Styling of the Report Table Cell.")> _
        <Editor(GetType(ReportTableCellStylingEditor), GetType(UITypeEditor))> _
        Public Property Styling As ReportTableCellStyling
            Set(ByVal value As ReportTableCellStyling)
                ' Stores the reference as given, so the cell shares the styling object with the
                ' caller.
                _styling = value
            End Set
            Get
                Return _styling
            End Get
        End Property

        ''' <summary>
        ''' Backs Styling. In VB it can be declared after the property that uses it.
        ''' </summary>
        Private _styling As ReportTableCellStyling

#End Region

#Region "Style Name"

        ''' <summary>
        ''' Holds the cell's style name, edited through the ReportStylesList converter.
        ''' </summary>
        Private _styleName As String
        ''' <summary>
        ''' The Style Name of the Report Column.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report Style")> _
        <DisplayName("Style Name")> _
        <DescriptionAttribute("The Style Name of the Report Column.")> _
        <TypeConverter(GetType(ReportStylesList))> _
        Public Property StyleName As String
            Get
                Return _styleName
            End Get
            Set(ByVal Value As String)
                _styleName = Value
            End Set
        End Property

#End Region

#Region "CSS Class"

        ''' <summary>
        ''' Holds the cell's CSS class name, edited through the CSSStyleClasses converter.
        ''' </summary>
        Private _cssClass As String
        ''' <summary>
        ''' The Name of the CSS Style Class for the Report Item. The CSS Class overrides Font styles.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report CSS")> _
        <DisplayName("Style Class")> _
        <DescriptionAttribute("The Name of the CSS Style Class for the Report Item. The CSS Class overrides Font styles.")> _
        <TypeConverter(GetType(CSSStyleClasses))> _
        Public Property CSSClass As String
            Get
                Return _cssClass
            End Get
            Set(ByVal Value As String)
                _cssClass = Value
            End Set
        End Property

#End Region

#Region "Column Span"

        ''' <summary>
        ''' The column span is kept as a string, and this class does no numeric check or conversion
        ''' on it.
        ''' </summary>
        Private _colSpan As String
        ''' <summary>
        ''' The Report Table Cell Column Span.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report Cell")> _
        <DisplayName("Column Span")> _
        <DescriptionAttribute("The Report Table Cell Column Span.")> _
        Public Property ColSpan As String
            Get
                Return _colSpan
            End Get
            Set(ByVal Value As String)
                _colSpan = Value
            End Set
        End Property

#End Region

#Region "Table Cell Background Image"

        ''' <summary>
        ''' Holds the background image object as given, with no copy taken.
        ''' </summary>
        Private _backgroundImage As ReportBackgroundImage
        ''' <summary>
        ''' The Report Table Cell Background Image.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report Cell")> _
        <DisplayName("Background Image")> _
        <DescriptionAttribute("The Report Table Cell Background Image.")> _
        Public Property BackgroundImage As ReportBackgroundImage
            Get
                Return _backgroundImage
            End Get
            Set(ByVal Value As ReportBackgroundImage)
                _backgroundImage = Value
            End Set
        End Property

#End Region

#Region "Report Cell Items"

        ''' <summary>
        ''' Holds the cell's nested items. SetReport, SetParent and SetNamespace forward to this
        ''' collection only when it is not Nothing.
        ''' </summary>
        Private _reportItems As ReportItems
        ''' <summary>
        ''' The Report Items for the Table Cell.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report Cell")> _
        <DisplayName("Items")> _
        <DescriptionAttribute("The Report Items for the Table Cell.")> _
        <Title("Report Cell Items")> _
        <Size(800, 650)> _
        Public Property ReportItems As ReportItems
            Get
                Return _reportItems
            End Get
            Set(ByVal Value As ReportItems)
                _reportItems = Value
            End Set
        End Property

#End Region

#Region "Namespace"


        ''' <summary>
        ''' Report Item Namespace
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report Data")>
        <DisplayName("Namespace")>
        <DescriptionAttribute("The Report Item Namespace.")>
        <TypeConverter(GetType(ReportDataNamespacesList))>
        Public Overloads Property [Namespace] As String


#End Region

#Region "Report Table"

        ''' <summary>
        ''' The Report Table that contains the Row / Column
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Browsable(False)>
        <XmlIgnore()>
        Public ReadOnly Property ReportTable As ReportTabling
            Get
                ' Returns the value last passed to SetTable. It is Nothing before that call and
                ' after deserialization.
                Return _reportTable
            End Get
        End Property

        ''' <summary>
        ''' Sets the Report Table that contains the Cell
        ''' </summary>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Public Sub SetTable(ByVal e As ReportTabling)

            ' Stores the given table reference, which may be Nothing, with no checks.
            _reportTable = e

        End Sub

#End Region

#Region "Clear Method"

        Public Sub Clear()

            ' Resets only the inherited output buffer; styling, names and ReportItems are left as
            ' they are.
            strOutput = String.Empty

        End Sub

#End Region

#Region "HTML Methods"

#Region "To Output"

        ''' <summary>
        ''' Creates an HTML String for the Table Cell.
        ''' </summary>
        ''' <param name="IsDataMode"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ToOutput(Optional ByVal IsDataMode As Boolean = False) As String

            ' Passes IsDataMode straight to Build. The returned string is whatever Build leaves in
            ' strOutput.
            Build(IsDataMode)

            Return strOutput

        End Function

#End Region

#Region "Build Method"

        ''' <summary>
        ''' Build writes nothing to strOutput, so ToOutput returns the buffer's current contents,
        ''' which is empty after Clear.
        ''' </summary>
        Public Sub Build(Optional ByVal IsDataMode As Boolean = False)

        End Sub

#End Region

#End Region

#Region "Setting Methods"

        ''' <summary>
        ''' Sets the Report Element Parent Report
        ''' </summary>
        ''' <param name="Owner"></param>
        ''' <remarks></remarks>
        Public Overrides Sub SetReport(Owner As Report)

            ' Sets the owner on the cell before passing it to the nested items.
            Report = Owner

            ' The null check allows a cell with no items. In that case only the cell's own Report
            ' is set.
            If Not ReportItems Is Nothing Then

                ReportItems.SetReport(Owner)

            End If


        End Sub

        ''' <summary>
        ''' Sets the Report Output Item Parent
        ''' </summary>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Public Overrides Sub SetParent(ByVal e As ReportBase)

            ' Sets the parent on the cell and then passes the same parent to the nested items when
            ' there are any.
            Parent = e

            If Not ReportItems Is Nothing Then

                ReportItems.SetParent(e)

            End If

        End Sub

        Public Overrides Sub SetNamespace(ByVal e As String)

            ' Stores the namespace in the cell's auto-implemented property before passing it to
            ' the nested items.
            [Namespace] = e

            If Not ReportItems Is Nothing Then

                ReportItems.SetNamespace(e)

            End If


        End Sub

        Public Overrides Sub SetItem(ByVal e As Report, ByVal p As ReportBase)

            ' Unlike SetReport and SetParent, this overload sets Report and Parent on the cell
            ' only and does not pass them to ReportItems.
            Report = e
            Parent = p

        End Sub

        ''' <summary>
        ''' This context-item overload has an empty body, so the cell's Report and Parent keep their
        ''' earlier values.
        ''' </summary>
        Public Overrides Sub SetItem(ByVal Owner As Report, ByVal Parent As ReportBase, ByVal contextItem As Object)

        End Sub

        ''' <summary>
        ''' This overload also accepts the table as s but leaves its body empty, so the table link
        ''' still has to be set through SetTable.
        ''' </summary>
        Public Overloads Sub SetItem(ByVal e As Report, ByVal p As ReportBase, ByVal s As ReportTabling, ByVal x As Object)


        End Sub

#End Region

#Region "Coping"

        Public Overrides Function CopyItem() As ReportBase

            ' Returns Nothing, so code that copies a cell through CopyItem receives no object.
            Return Nothing

        End Function

#End Region

#Region "Rule To Boolean"

        ''' <summary>
        ''' Converts Rule Expression to Boolean Value
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shadows Function RuleToBoolean() As Boolean

            ' Shadows rather than overrides, so it returns True only when called through a
            ' ReportTableCell reference. A call through a base-type reference runs the base
            ' version.
            Return True

        End Function

#End Region

    End Class

    ''' <summary>
    ''' Extends ReportImaging with a Position value. Per its description, Position places the image
    ''' to the left or right of the text.
    ''' </summary>
    <Serializable()> _
    <Editor(GetType(ReportImagingEditor), GetType(UITypeEditor))> _
    <XmlRoot("ReportTableCellImage")> _
    <XmlType("ReportTableCellImage")> _
    Public Class ReportTableCellImage
        Inherits ReportImaging

        Public Sub New()

        End Sub

#Region "Output Position"

        ''' <summary>
        ''' Holds the image position as an OutputPositions value. Unless it is set, it keeps that
        ''' enum's default.
        ''' </summary>
        Private _position As OutputPositions

        ''' <summary>
        ''' The Report Data Route Image Position
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report Output")> _
        <DisplayNameAttribute("Image Position")> _
        <DescriptionAttribute("The Report Data Table Column Image Position as Left or Right of the Text.")> _
        Public Property Position As OutputPositions
            Get
                Return _position
            End Get
            Set(ByVal Value As OutputPositions)
                _position = Value
            End Set
        End Property

#End Region

    End Class

    ''' <summary>
    ''' A typed collection of cell images with a fixed XML element name.
    ''' </summary>
    <Serializable()> _
    <XmlType("ReportTableCellImages")> _
    <XmlRoot("ReportTableCellImages")> _
    Public Class ReportTableCellImages
        Inherits EngineCollectionBase(Of ReportTableCellImage)

        Public Sub New()

        End Sub

    End Class

    ''' <summary>
    ''' A typed collection of cells with a fixed XML element name.
    ''' </summary>
    <Serializable()> _
    <XmlRoot("ReportTableCells")> _
    <XmlType("ReportTableCells")> _
    Public Class ReportTableCells
        Inherits EngineCollectionBase(Of ReportTableCell)

        Public Sub New()

        End Sub

    End Class

#End Region

#Region "Report Table Cell Styling"

    ''' <summary>
    ''' Holds per-cell layout on top of ReportStylingRule. It is shown in the grid through
    ''' ReportStylingPropertiesConverter and used as the type of both cell and row styling.
    ''' </summary>
    <Serializable()> _
    <XmlRoot("ReportTableCellStyling")> _
    <XmlType("ReportTableCellStyling")> _
    <System.ComponentModel.TypeConverter(GetType(ReportStylingPropertiesConverter))> _
    Public Class ReportTableCellStyling
        Inherits ReportStylingRule

        Public Sub New()

        End Sub

        ''' <summary>
        ''' The arguments are not stored by this constructor, so the object it builds matches one
        ''' made with New().
        ''' </summary>
        Public Sub New(ByVal sName As String, ByVal nDefaultFontSize As Single, ByVal CFDefaultFontStyle As FontStyle)

        End Sub

#Region "Size"

        ''' <summary>
        ''' Holds the cell size object as given.
        ''' </summary>
        Private _size As ReportItemSize
        ''' <summary>
        ''' The Size of the Report Table Cell.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report Cell")> _
        <DisplayName("Size")> _
        <DescriptionAttribute("The Size of the Report Table Cell.")> _
        Public Property Size As ReportItemSize
            Get
                Return _size
            End Get
            Set(ByVal Value As ReportItemSize)
                _size = Value
            End Set
        End Property

#End Region

#Region "Align"

        ''' <summary>
        ''' Holds horizontal alignment as an ALIGN value. Unless it is set, it keeps that enum's
        ''' default.
        ''' </summary>
        Private _align As ALIGN
        <CategoryAttribute("Report Cell")> _
        <DisplayName("Align")> _
        <DescriptionAttribute("The Horizontal Alignment of the Item in the Report.")> _
        Public Property Align As ALIGN
            Set(ByVal value As ALIGN)
                _align = value
            End Set
            Get
                Return _align
            End Get
        End Property

#End Region

#Region "VAlign"

        ''' <summary>
        ''' Holds vertical alignment as a VALIGN value, stored separately from Align.
        ''' </summary>
        Private _vAlign As VALIGN
        <CategoryAttribute("Report Cell")> _
        <DisplayName("VAlign")> _
        <DescriptionAttribute("The Vertical Alignment of the Item in the Report.")> _
        Public Property VAlign As VALIGN
            Set(ByVal value As VALIGN)
                _vAlign = value
            End Set
            Get
                Return _vAlign
            End Get
        End Property

#End Region

#Region "No Wrap"

        ''' <summary>
        ''' Holds the no-wrap flag, which is False by default.
        ''' </summary>
        Private _noWrap As Boolean
        ''' <summary>
        ''' The Report Table Cell No Wrap Text.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <CategoryAttribute("Report Cell")> _
        <DisplayName("No Wrap")> _
        <DescriptionAttribute("The Report Table Cell No Wrap Text.")> _
        Public Property NoWrap As Boolean
            Get
                Return _noWrap
            End Get
            Set(ByVal Value As Boolean)
                _noWrap = Value
            End Set
        End Property

#End Region

#Region "Get Align"

        ''' <summary>
        ''' Returns String.Empty whatever values Align and VAlign hold.
        ''' </summary>
        Public Function GetAlign() As String


            Return String.Empty

        End Function

#End Region

#Region "Get Tags"

        Public Function GetRowStyleTags() As String

            ' Passes Me to the Shared overload, so both forms give the same result for the same
            ' instance.
            Return GetRowStyleTags(Me)

        End Function

        Public Shared Function GetRowStyleTags(e As ReportTableCellStyling) As String

            ' Returns String.Empty for any styling argument, including Nothing.
            Return String.Empty

        End Function

#End Region

    End Class

    ''' <summary>
    ''' The property-grid editor attached to every ReportTableCellStyling property in this code.
    ''' </summary>
    Public Class ReportTableCellStylingEditor
        Inherits UITypeEditor

        Public Sub New()

        End Sub


        Public Overrides Function GetEditStyle(context As ITypeDescriptorContext) As UITypeEditorEditStyle

            ' None tells the property grid to show no drop-down or dialog button, so the grid does
            ' not call EditValue.
            Return UITypeEditorEditStyle.None

        End Function

        Public Overrides Function EditValue(context As ITypeDescriptorContext, provider As IServiceProvider, value As Object) As Object

            ' Returns Nothing instead of the incoming value. A caller that assigns the result
            ' would set the styling to Nothing.
            Return Nothing

        End Function

    End Class

#End Region

End Namespace
