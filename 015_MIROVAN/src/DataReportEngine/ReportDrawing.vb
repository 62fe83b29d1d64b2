Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Xml.Serialization

Namespace DataReportEngine
    ''' <summary>
    ''' Data Report Engine Report Drawing Class
    ''' </summary>
    ''' <remarks></remarks>
    <XmlType(TypeName:="ReportDrawingCanvas"), XmlRoot("ReportDrawingCanvas"), Serializable()> Public Class ReportDrawingCanvas : Inherits ReportItemOutput
        ''' <summary>
        ''' Gets or Sets the Report Drawing Link.
        ''' </summary>
        ''' <remarks></remarks>
        Private pLink As String
        ''' <summary>
        ''' Gets or Sets the Report Drawing Formatted Drawing.
        ''' </summary>
        ''' <remarks></remarks>
        Private pDrawing As ReportDrawingBase64
        ''' <summary>
        ''' Gets or Sets the Report Drawing Zoom.
        ''' </summary>
        ''' <remarks></remarks>
        Private pImageZoom As Single
        ''' <summary>
        ''' Gets or Sets the Report Drawing Expressions.
        ''' </summary>
        ''' <remarks></remarks>
        Private pExpressions As ReportExpressionItems
        ''' <summary>
        ''' Gets or Sets the Report Drawing Fields.
        ''' </summary>
        ''' <remarks></remarks>
        Private pFieldings As ReportFieldings
        ''' <summary>
        ''' Gets or Sets the Report Drawing Width.
        ''' </summary>
        ''' <remarks></remarks>
        Private pImageWidth As Integer
        ''' <summary>
        ''' Gets or Sets the Report Drawing Height.
        ''' </summary>
        ''' <remarks></remarks>
        Private pImageHeight As Integer
        ''' <summary>
        ''' Gets or Sets the Report Drawing Alignment.
        ''' </summary>
        ''' <remarks></remarks>
        Private pAlignment As HTML.IMAGEALIGN
        ''' <summary>
        ''' Gets or Sets the Report Drawing Border.
        ''' </summary>
        ''' <remarks></remarks>
        Private pBorder As ReportTableBorder
        ''' <summary>
        ''' Gets or Sets the Report Image Output Format.
        ''' </summary>
        ''' <remarks></remarks>
        Private pFileType As HTML.ImageFormats
        ''' <summary>
        ''' Gets or Sets the Report Drawing Line Break.
        ''' </summary>
        ''' <remarks></remarks>
        Private pBreakTag As HTML.LineBreaks
        ''' <summary>
        ''' Gets or Sets the Report Drawing Ruler.
        ''' </summary>
        ''' <remarks></remarks>
        Private pHorizontalRuler As ReportHorizontalRuler
        ''' <summary>
        ''' Gets or Sets the Report Drawing Name Space.
        ''' </summary>
        ''' <remarks></remarks>
        Private pNameSpace As String
        ''' <summary>
        ''' Gets or Sets the Report Drawing Dimensions.
        ''' </summary>
        ''' <remarks></remarks>
        Private pSize As ReportItemSize
        ''' <summary>
        ''' Gets or Sets the Report Drawing Thumbnail Policy.
        ''' </summary>
        ''' <remarks></remarks>
        Private pThumbnail As Boolean
        ''' <summary>
        ''' Gets or Sets the Report Drawing Thumbnail Ratio.
        ''' </summary>
        ''' <remarks></remarks>
        Private pThumbnailSize As ReportDrawing.Size
        ''' <summary>
        ''' Gets or Sets the Report Drawing Orientation.
        ''' </summary>
        ''' <remarks></remarks>
        Private pOrientation As RotateFlipType
        ''' <summary>
        ''' Gets or Sets the Report Drawing CSS Class.
        ''' </summary>
        ''' <remarks></remarks>
        Private pCSSClass As String
        ''' <summary>
        ''' Gets or Sets the Report Drawing Alt Text.
        ''' </summary>
        ''' <remarks></remarks>
        Private pAlt As String
        ''' <summary>
        ''' Gets or Sets the Report Drawing Link Target.
        ''' </summary>
        ''' <remarks></remarks>
        Private pTarget As HTML.LinkTargets
        ''' <summary>
        ''' Gets or Sets the Report Drawing Temp File Policy.
        ''' </summary>
        ''' <remarks></remarks>
        Private pTempFile As Boolean
        ''' <summary>
        ''' Initialize the Report Drawing Calss.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' XmlSerializer and the designer create this item through a public parameterless
            ' constructor, so this constructor must stay public and take no arguments. Saved
            ' reports use the XML name "ReportDrawingCanvas" from the XmlType and XmlRoot
            ' attributes. Renaming the class keeps that name, but changing the attribute stops
            ' existing files from loading.
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Shadows hides the base Editor member only when the object is reached through this type.
        ''' Code holding a ReportItemOutput reference still reaches the base member. XmlIgnore keeps
        ''' the property out of saved reports, so it exists only to give the grid a row that opens
        ''' ReportBaseEditor.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore(), System.ComponentModel.Category("Report Item"), System.ComponentModel.DisplayName("Editor"), System.ComponentModel.Description("The Report Properties Page Editor for the Report Item."), System.ComponentModel.Editor(GetType(ReportBaseEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Shadows Property Editor() As ReportDrawingCanvas
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportDrawingCanvas)

            End Set
        End Property
        ''' <summary>
        ''' Report Drawing Expressions
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Item"), DisplayName("Expressions"), TitleAttribute("Report Expressions")> <System.ComponentModel.Description("The list of Report Expressions for the Report Drawing."), ItemName("ReportExpression")> Public Overloads Property Expressions() As ReportExpressionItems
            Get
                ' Expressions has no XmlIgnore, so this list is written with the saved report.
                ' Overloads hides the base Expressions member of the same signature.
                Return Nothing
            End Get
            Set(ByVal value As ReportExpressionItems)

            End Set
        End Property
        ''' <summary>
        ''' Report Drawing Fields
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Item"), TitleAttribute("Report Fields"), DisplayName("Fields"), ItemName("ReportField"), System.ComponentModel.Description("The list of Report Fields for the Report Drawing.")> Public Overloads Property Fields() As ReportFieldings
            Get
                ' Fields is also saved with the report because it has no XmlIgnore. Overloads
                ' hides the base Fields member of the same signature.
                Return Nothing
            End Get
            Set(ByVal value As ReportFieldings)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Browsable(False)> Public Property Drawing() As String
            Get
                ' This property is hidden from the grid by Browsable(False) but has no XmlIgnore,
                ' so it is the member XmlSerializer writes and reads for the drawing text. Base64
                ' below is the grid-facing view and is never written. XmlSerializer only
                ' round-trips a property that has both a public Get and a public Set, so removing
                ' either accessor drops the drawing from saved reports.
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Base 64 Encoded Drawing.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), Editor(GetType(ReportDrawingEditor), GetType(System.Drawing.Design.UITypeEditor)), DisplayName("Drawing"), XmlIgnore(), System.ComponentModel.Description("The Report Drawing as an Embedded Base64 Data String.")> Public Property Base64() As ReportDrawingBase64
            Get
                ' Base64 carries XmlIgnore, so an edit made here is saved only if it reaches the
                ' saved form through Drawing. The grid edits it through ReportDrawingEditor and
                ' shows its sub-values through the converter on ReportDrawingBase64.
                Return Nothing
            End Get
            Set(ByVal value As ReportDrawingBase64)

            End Set
        End Property

        ''' <summary>
        ''' Gets or Sets the Report Item Build Option.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Output"), DisplayName("Build Option"), RefreshProperties(System.ComponentModel.RefreshProperties.All), ComponentModel.Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds."), Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Overloads Property BuildOption() As ReportBaseOutput.BuildOptions
            Get
                ' FlagEnumUIEditor lets BuildOption hold combined values, so an item can be in
                ' both the HTML and the PDF builds. RefreshProperties.All makes the grid re-read
                ' every row after a change, so rows that depend on the build option update at
                ' once.
                Return Nothing
            End Get
            Set(ByVal value As ReportBaseOutput.BuildOptions)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Indent.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Output"), DisplayName("Indent"), System.ComponentModel.Description("The Report Item Indent in Px.")> Public Overloads Property Indent() As Integer
            Get
                ' Per its description, Indent is a whole number of pixels. Overloads hides the
                ' base Indent member of the same signature.
                Return Nothing
            End Get
            Set(ByVal value As Integer)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Padding.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Output"), DisplayName("Padding"), System.ComponentModel.Description("The Report Item Padding in Px.")> Public Overloads Property Padding() As Integer
            Get
                ' Per its description, Padding is a whole number of pixels. It hides the base
                ' Padding member in the same way Indent does.
                Return Nothing
            End Get
            Set(ByVal value As Integer)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Alignment.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), DisplayName("Align"), System.ComponentModel.Description("The Report Image Alignment.")> Public Property Align() As HTML.IMAGEALIGN
            Get
                Return Nothing
            End Get
            Set(ByVal value As HTML.IMAGEALIGN)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Border.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), DisplayName("Border"), System.ComponentModel.Description("The Report Image Border.")> Public Property Border() As ReportTableBorder
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportTableBorder)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Output File Type.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), DisplayName("Image Format"), System.ComponentModel.Description("The Image Format in the Report.")> Public Property ImageFormat() As HTML.ImageFormats
            Get
                Return Nothing
            End Get
            Set(ByVal value As HTML.ImageFormats)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Zoom.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), DisplayName("Image Zoom"), System.ComponentModel.Description("The Image Zoom for the Report Image.")> Public Property ImageZoom() As Single
            Get
                Return Nothing
            End Get
            Set(ByVal value As Single)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Line Break.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Output"), DisplayName("Line Break"), RefreshProperties(System.ComponentModel.RefreshProperties.All), ComponentModel.Description("The Line Break option for the Report Item."), Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property LineBreak() As HTML.LineBreaks
            Get
                ' LineBreak is also edited as a combinable flag value, and the same full-grid
                ' refresh follows each change.
                Return Nothing
            End Get
            Set(ByVal value As HTML.LineBreaks)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Horizontal Ruler.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Style"), DisplayName("Horizontal Ruler"), System.ComponentModel.Description("The Report Horizontal Ruler either Above, Below or Both.")> Public Property HorizontalRuler() As ReportHorizontalRuler
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportHorizontalRuler)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing CSS Class.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report CSS"), DisplayName("Style Class"), TypeConverter(GetType(CSSStyleClasses)), System.ComponentModel.Description("The Name of the CSS Style Class for the Image.")> Public Property CSSClass() As String
            Get
                ' CSSStyleClasses is attached as the TypeConverter, so it governs how the grid
                ' offers and converts this class name.
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Size.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), DisplayName("Size"), System.ComponentModel.Description("The Report Image Size.")> Public Property Size() As ReportItemSize
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportItemSize)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Thumbnail Policy.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), DisplayName("Thumbnail"), System.ComponentModel.Description("Thumbnail the Image in the Report by Resizing.")> Public Property Thumbnail() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Thumbnail Ratio.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), DisplayName("Thumbnail Size"), System.ComponentModel.Description("The Thumbnail Image Size.")> Public Property ThumbnailSize() As ReportDrawing.Size
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportDrawing.Size)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Orientation.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), DisplayName("Orientation"), System.ComponentModel.Description("The Report Image Output Orientation.")> Public Property Orientation() As RotateFlipType
            Get
                ' RotateFlipType is the System.Drawing enumeration. Its zero value is both
                ' RotateNoneFlipNone and Rotate180FlipXY, because a half turn plus flips on both
                ' axes leaves the image unchanged. The grid may therefore show either name for the
                ' same value.
                Return Nothing
            End Get
            Set(ByVal value As RotateFlipType)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Link.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), DisplayName("Link"), System.ComponentModel.Description("The Report Image Link.")> Public Property Link() As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Alt.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), DisplayName("Alt"), Editor(GetType(ReportItemTextEditor), GetType(System.Drawing.Design.UITypeEditor)), System.ComponentModel.Description("The Report Image Alternative Text.")> Public Property Alt() As String
            Get
                ' Alt text is edited in the grid through ReportItemTextEditor rather than the
                ' plain inline text box.
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Link Target.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), DisplayName("Link Target"), System.ComponentModel.Description("The Report Image Link Target.")> Public Property Target() As HTML.LinkTargets
            Get
                Return Nothing
            End Get
            Set(ByVal value As HTML.LinkTargets)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Temp File Policy.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Image"), DisplayName("Temp File"), System.ComponentModel.Description("Use a Temp File for the Report Image.")> Public Property TempFile() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Data Name Space.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Data"), DisplayName("Namespace"), TypeConverter(GetType(ReportDataNamespacesList)), Description("The Report Item Namespace.")> Public Property [Namespace]() As String
            Get
                ' The brackets are needed because Namespace is a Visual Basic keyword.
                ' XmlSerializer and callers in other languages still see the plain name
                ' "Namespace". ReportDataNamespacesList supplies the grid's choices for this text.
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Data Context.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Data"), DisplayName("Data Context"), System.ComponentModel.Description("The Data Context for the Report Image.")> Public Property DataContext() As ReportDataContext
            Get
                Return Nothing
            End Get
            Set(ByVal value As ReportDataContext)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Data Context Source.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Data"), DisplayName("Context Source"), System.ComponentModel.Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.")> Public Property ContextSource() As ReportDataSourceContext.ContextSources
            Get
                ' The source selects between a local Data Context held in DataContext and a
                ' report-wide shared context named by ContextName.
                Return Nothing
            End Get
            Set(ByVal value As ReportDataSourceContext.ContextSources)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Report Drawing Data Context Name.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Data"), DisplayName("Context Name"), TypeConverter(GetType(ReportDataContextsList)), System.ComponentModel.Description("The Data Context Name for the Report Item as the Report Shared Data Context.")> Public Property ContextName() As String
            Get
                ' This name only selects a context when ContextSource points at a shared named
                ' context. ReportDataContextsList supplies the names offered in the grid.
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
        ''' <summary>
        ''' Builds the Report Drawing Output.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function ToOutput() As String
            Return Nothing
        End Function
        ''' <summary>
        ''' Builds the Report Drawing.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub Build()

        End Sub
        ''' <summary>
        ''' Converts a String Link into a Real Graphic Image.
        ''' </summary>
        ''' <param name="Link"></param>
        ''' <param name="objImage"></param>
        ''' <remarks></remarks>
        Private Sub ConvertLinkToImage(ByVal Link As String, ByVal objImage As Image, ByVal ResizeImage As Boolean)

        End Sub
        ''' <summary>
        ''' Gets the Vertical and Horizontal Report Drawing Alignment as a String.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAlign() As String
            Return Nothing
        End Function
        ''' <summary>
        ''' Saves the Temporary Image.
        ''' </summary>
        ''' <param name="objImage"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SaveTempImage(ByVal objImage As System.Drawing.Image) As String
            Return Nothing
        End Function
        ''' <summary>
        ''' Gets the Temporary Image File.
        ''' </summary>
        ''' <param name="objImageType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetTempImageFile(Optional ByVal objImageType As ImageFormat = Nothing) As String
            ' The format is Optional with a default of Nothing, so callers may leave it out.
            ' ImageFormat is a class, so the default means no format object is passed at all.
            Return Nothing
        End Function
        ''' <summary>
        ''' Sets the Report on the Report Drawing.
        ''' </summary>
        ''' <param name="objReport"></param>
        ''' <remarks></remarks>
        Public Overrides Sub SetReport(ByVal objReport As Report)

        End Sub
        ''' <summary>
        ''' Sets the Report Parent on the Report Drawing.
        ''' </summary>
        ''' <param name="objItem"></param>
        ''' <remarks></remarks>
        Public Overrides Sub SetParent(ByVal objItem As ReportBase)

        End Sub
        ''' <summary>
        ''' Sets the Name Space on the Report Drawing and the Report Item Expressions.
        ''' </summary>
        ''' <param name="strNameSpace"></param>
        ''' <remarks></remarks>
        Public Overrides Sub SetNamespace(ByVal strNameSpace As String)

        End Sub
        ''' <summary>
        ''' Sets the Report and the Report Parent on the Report Item.
        ''' </summary>
        ''' <param name="objReport"></param>
        ''' <param name="objParent"></param>
        ''' <remarks></remarks>
        Public Overrides Sub SetItem(ByVal objReport As Report, ByVal objParent As ReportBase)

        End Sub
        ''' <summary>
        ''' Sets the Report, the Report Parent and the Report Data Context on the Report Item.
        ''' </summary>
        ''' <param name="objReport"></param>
        ''' <param name="objParent"></param>
        ''' <param name="objDataContext"></param>
        ''' <remarks></remarks>
        Public Overrides Sub SetItem(ByVal objReport As Report, ByVal objParent As ReportBase, ByVal objDataContext As Object)

        End Sub
        ''' <summary>
        ''' Gets the Report Item Build Rules.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overridable Overloads Function RuleToBoolean() As Boolean
            ' Overridable lets derived items such as ReportDrawingItem supply their own build
            ' rule. Overloads hides the base RuleToBoolean member of the same signature.
            Return True
        End Function
        ''' <summary>
        ''' Gets the Report Drawing as a String.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function ToString() As String
            Return Nothing
        End Function
    End Class
    ''' <summary>
    ''' Data Report Engine Report Page Break with Drawing Class
    ''' </summary>
    ''' <remarks></remarks>
    <XmlType(TypeName:="ReportDrawingItem"), XmlRoot("ReportDrawingItem"), Serializable()> Public Class ReportDrawingItem : Inherits ReportDrawingCanvas
        ''' <summary>
        ''' Gets or Sets the Report Page Break Item Page Break.
        ''' </summary>
        ''' <remarks></remarks>
        Private pPageBreak As ReportPageBreak
        ''' <summary>
        ''' Gets or Sets the Report Break Item Table of Contents Option.
        ''' </summary>
        ''' <remarks></remarks>
        Private pTOC As ReportTOCItem
        ''' <summary>
        ''' Initialize the Report Page Break Class.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' This class needs the same public parameterless constructor for XmlSerializer. Its
            ' XmlRoot name "ReportDrawingItem" lets saved XML tell this item apart from a plain
            ' ReportDrawingCanvas. It inherits every canvas property and adds PageBreak and TOC.
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Gets or Sets the Report Break Item Page Break.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Output"), DisplayName("Page Break"), System.ComponentModel.Description("The Report Image Page Break option for PDF Outputs.")> Public Overloads Property PageBreak() As ReportPageBreak
            Get
                ' Per its description, this setting applies to PDF output. The Overloads keyword
                ' hides any base member with the same name and signature.
                Return Nothing
            End Get
            Set(ByVal value As ReportPageBreak)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Set the Report Break Item Table of Contents Option.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Output"), DisplayName("TOC"), System.ComponentModel.Description("Includes the Report Item in the Report Table of Contents."), Editor(GetType(ReportTOCItemEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Overloads Property TOC() As ReportTOCItem
            Get
                ' ReportTOCItemEditor edits this value in the grid. It controls whether the item
                ' appears in the report's table of contents.
                Return Nothing
            End Get
            Set(ByVal value As ReportTOCItem)

            End Set
        End Property
        ''' <summary>
        ''' Sets the Report and the Report Parent on the Report Page Break Item.
        ''' </summary>
        ''' <param name="objReport"></param>
        ''' <remarks></remarks>
        Public Overrides Sub SetReport(ByVal objReport As Report)

        End Sub
        ''' <summary>
        ''' Sets the Report Parent on the Report Page Break Item.
        ''' </summary>
        ''' <param name="objItem"></param>
        ''' <remarks></remarks>
        Public Overrides Sub SetParent(ByVal objItem As ReportBase)

        End Sub
        ''' <summary>
        ''' Sets the Report and the Report Parent on the Report Page Break Item.
        ''' </summary>
        ''' <param name="objReport"></param>
        ''' <param name="objParent"></param>
        ''' <remarks></remarks>
        Public Overrides Sub SetItem(ByVal objReport As Report, ByVal objParent As ReportBase)

        End Sub
        ''' <summary>
        ''' Sets the Report, the Report Parent and the Report Data Context on the Report Page Break Item.
        ''' </summary>
        ''' <param name="objReport"></param>
        ''' <param name="objParent"></param>
        ''' <param name="objDataContext"></param>
        ''' <remarks></remarks>
        Public Overrides Sub SetItem(ByVal objReport As Report, ByVal objParent As ReportBase, ByVal objDataContext As Object)

        End Sub
    End Class
    ''' <summary>
    ''' Data Report Engine Report Drawing UITypeEditor Class 
    ''' In order to add graphic elements to the report, drawings need to be added. This class provides a means of managing the process of uploading the drawing to a property and then viewing the thumbnail in the property grid.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ReportDrawingEditor : Inherits System.Drawing.Design.UITypeEditor
        ''' <summary>
        ''' The grid creates editors by reflection from Editor attributes, so this class needs a
        ''' public constructor that takes no arguments.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Determines whether this editor can paint a representation of the value in the representation of the value in the properties
        ''' window. 
        ''' </summary>
        ''' <param name="context"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function GetPaintValueSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
            ' Returning True makes the grid call PaintValue to draw a small preview in the box
            ' left of the value text. PaintValueEventArgs.Bounds gives the size of that box, so
            ' drawing outside it is clipped.
            Return True
        End Function
        ''' <summary>
        ''' Draws a representation of the object's value
        ''' </summary>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Public Overrides Sub PaintValue(ByVal e As System.Drawing.Design.PaintValueEventArgs)

        End Sub
        ''' <summary>
        ''' Gets the editor style used by the EditValue method. 
        ''' </summary>
        ''' <param name="context"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function GetEditStyle(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.Drawing.Design.UITypeEditorEditStyle

            ' The style returned here decides the grid's button. Modal shows a "..." button and
            ' DropDown shows an arrow. None shows no button, and the grid then never calls
            ' EditValue.
            Return Nothing

        End Function
        ''' <summary>
        ''' Edits the specified value using the specified GDI+ service
        ''' </summary>
        ''' <param name="context"></param>
        ''' <param name="provider"></param>
        ''' <param name="value"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function EditValue(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

            ' The grid assigns whatever this returns to the property. Returning the incoming value
            ' s unchanged leaves the property as it was. Dialogs are shown through the
            ' IWindowsFormsEditorService obtained from the provider p.
            Return Nothing

        End Function
    End Class
    ''' <summary>
    ''' Data Report Engine Report Drawing Base 64 Class
    ''' Stores the Report Drawing Data in Base 64 Bytes.
    ''' </summary>
    ''' <remarks></remarks>
    <System.ComponentModel.TypeConverterAttribute(GetType(ReportDrawingBase64PropertiesConverter))> Public Class ReportDrawingBase64 : Inherits EngineClassBase
        ''' <summary>
        ''' Gets or Sets the Report Drawing Base 64 Data Bytes.
        ''' </summary>
        ''' <remarks></remarks>
        Private pData As String
        ''' <summary>
        ''' Initialize the Report Drawing Base 64 Class.
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' The TypeConverter attribute on this class applies wherever a ReportDrawingBase64
            ' value is shown in a grid. That is how the Base64 row of the canvas gets its display.
            MyBase.New()
        End Sub
        ''' <summary>
        ''' Gets or Sets the Report Drawing Base 64 Data.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Drawing"), DisplayName("Data"), RefreshProperties(System.ComponentModel.RefreshProperties.All), ComponentModel.Description("The Report Drawing Data as an Embedded Base64 Data String."), Editor(GetType(ReportBase64DrawingEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property Data() As String
            Get
                ' RefreshProperties.All makes the grid re-read every property after Data changes.
                ' That keeps Length, Bytes and TypeName in step with new data. Without it, they
                ' would keep showing values for the old data until the grid is refreshed.
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property
        ''' <summary>
        ''' Gets or Sets the Drawing Base 64 Length.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Drawing"), DisplayName("Length"), System.ComponentModel.Description("The Report Drawing Data Length.")> Public ReadOnly Property Length() As Long
            Get
                ' The property is read-only, so XmlSerializer skips it and it is never saved with
                ' the drawing.
                Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' Gets the Report Drawing Size in Bytes.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Drawing"), DisplayName("Bytes"), System.ComponentModel.Description("The Report Drawing Size in Bytes.")> Public ReadOnly Property Bytes() As String
            Get
                ' Base64 text carries 3 bytes in every 4 characters. For example, 1,000 characters
                ' decode to at most 750 bytes, and each trailing '=' padding character takes one
                ' byte off that count.
                Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' Gets the Report Drawing Type Name.
        ''' </summary>
        ''' <value></value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        <Category("Report Drawing"), DisplayName("Type"), System.ComponentModel.Description("The Report Drawing Type Name.")> Public ReadOnly Property TypeName() As String
            Get
                Return Nothing
            End Get
        End Property
        ''' <summary>
        ''' Gets the Report Drawing as a String.
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function ToString() As String
            Return Nothing
        End Function
    End Class
End Namespace
