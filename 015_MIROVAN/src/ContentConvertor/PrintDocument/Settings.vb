#Region " Imports "

Imports System
Imports System.Text
Imports System.Drawing
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Drawing.Printing
Imports System.Windows.Forms.Design


#End Region


#Region " Settings "

Namespace ContentConvertor.PrintDocument

    ''' <summary>
    ''' Class that represents a collection of settings used for printing.
    ''' </summary>
    <Serializable(), DefaultProperty("SelectedPrinter")> _
    Public NotInheritable Class Settings
        Implements IDisposable

#Region " Sections separating categories in the properties window "

        ''' <summary>
        ''' These strings are the section headings the property grid groups by. Properties that
        ''' share a string appear under one heading, so PageNumberPlacement and PageNumberAlignment
        ''' show under the page number heading although they are declared in the header region.
        ''' </summary>
        Private Const CategoryPrinterChoice As String = "Choice of printer"
        Private Const CategoryPrinterDetails As String = "Printer Details"
        Private Const CategoryDocument As String = "Document"
        Private Const CategoryPageMargins As String = "Page Margins"
        Private Const CategoryPageRange As String = "Page Range"
        Private Const CategoryPaper As String = "Paper"
        Private Const CategoryHeader As String = "Text Above (Header)"
        Private Const CategoryFooter As String = "Text Below (Footer)"
        Private Const CategoryPageNumber As String = "Text Page Number"
        Private Const CategoryPrintDate As String = "Text Print Date"

#End Region

#Region " Variables "

        ''' <summary>
        ''' mPrinterSettings is the object the printer detail properties read on every call. Both it
        ''' and mPageSettings are XmlIgnore, so neither is written by XML serialization.
        ''' </summary>
        Private mPrinterSettings As PrinterSettings
        Private mPageSettings As PageSettings

        Private mSelectedPrinter As String
        Private mDefaultPrinter As String

        ''' <summary>
        ''' Paper size, tray and resolution are stored as enum values but shown in the grid as
        ''' strings. The string setters below map names back to these fields.
        ''' </summary>
        Private mPaperKind As PaperKind
        Private mPaperSourceKind As PaperSourceKind
        Private mPrinterResolutionKind As PrinterResolutionKind

        Private mPageOrientation As PageOrientation
        Private mDuplex As Duplex
        Private mCollate As Boolean
        Private mCopies As Integer

        Private mPrintRange As PrintRange
        Private mFromPage As Integer
        Private mToPage As Integer

        Private mStretchToFit As Boolean
        Private mFileName As String
        Private mMargins As Margins
        Private mOriginAtMargins As Boolean
        Private mTotalPages As Integer
        Private mPrintToFile As Boolean
        Private mOverlapArea As Integer
        Private mCurrentPage As Integer

        Private mHeaderText As String
        Private mHeaderFont As Font
        Private mHeaderColor As Color
        Private mFooterText As String

        Private mFooterFont As Font
        Private mFooterColor As Color
        Private mPageNumberPlacement As TextPlacement
        Private mPageNumberAlignment As TextAlignment
        Private mPageNumberFont As Font
        Private mPageNumberColor As Color
        Private mDatePlacement As TextPlacement
        Private mDateAlignment As TextAlignment
        Private mDateFont As Font
        Private mDateColor As Color

        Private mDefaultFont As Font

#End Region

#Region " Subs / Functions "

        ''' <summary>
        ''' Creates a new instance with the default settings.
        ''' </summary>
        Public Sub New()
            ' All initial state comes from SetDefaults, so a new instance and a reset one start
            ' with the same values. XmlSerializer also goes through this constructor, so fonts and
            ' colours, which are XmlIgnore, keep these defaults after loading.
            Me.SetDefaults()
        End Sub

        ''' <summary>
        ''' Called by the constructor, and also used to reset settings back to initial default values.
        ''' </summary>
        Public Sub SetDefaults()

            ' Setting defaults
            Me.mPrinterSettings = New PrinterSettings
            ' A new PrinterSettings starts on the system default printer.
            Me.mPageSettings = New PageSettings

            ' Both names come from the same fresh PrinterSettings, so they start equal.
            ' DefaultPrinter has no setter and keeps this name until SetDefaults runs again.
            Me.mSelectedPrinter = Me.mPrinterSettings.PrinterName
            Me.mDefaultPrinter = Me.mPrinterSettings.PrinterName

            Me.mPaperKind = System.Drawing.Printing.PaperKind.A4
            Me.mPaperSourceKind = System.Drawing.Printing.PaperSourceKind.AutomaticFeed
            Me.mPrinterResolutionKind = System.Drawing.Printing.PrinterResolutionKind.Medium

            Me.mPageOrientation = PageOrientation.Portrait
            Me.mDuplex = System.Drawing.Printing.Duplex.Default
            Me.mCollate = False
            Me.mCopies = 1

            Me.mPrintRange = PrintRange.AllPages
            ' Both start at 1, which satisfies FromPage <= ToPage, the rule the FromPage setter
            ' keeps.
            Me.mFromPage = 1
            Me.mToPage = 1

            Me.mStretchToFit = True
            Me.mFileName = "Title"
            ' Margins are in hundredths of an inch, so 100 on each side is 1 inch. On A4 (827 x
            ' 1169 hundredths) that leaves a 627 x 969 area inside the margins.
            Me.mMargins = New Margins(100, 100, 100, 100)
            Me.mOriginAtMargins = True

            Me.mTotalPages = 0
            Me.mPrintToFile = False
            Me.mOverlapArea = 10

            ' CurrentPage and TotalPages are hidden and read-only in the grid, so only code
            ' changes them from these zeros.
            Me.mCurrentPage = 0
            Me.mHeaderText = "Header (Left)"
            Me.mHeaderFont = New Font("Arial", 18, FontStyle.Bold)
            Me.mHeaderColor = Color.Black
            Me.mFooterText = "Footer (Left)"
            Me.mFooterFont = New Font("Arial", 14, FontStyle.Bold)
            Me.mFooterColor = Color.Black
            Me.mPageNumberPlacement = TextPlacement.Left
            Me.mPageNumberAlignment = TextAlignment.Left
            Me.mPageNumberFont = New Font("Arial", 12, FontStyle.Bold)
            Me.mPageNumberColor = Color.Black
            Me.mDatePlacement = TextPlacement.Left
            Me.mDateAlignment = TextAlignment.Left
            Me.mDateFont = New Font("Arial", 12, FontStyle.Bold)
            Me.mDateColor = Color.Black

            Me.mDefaultFont = New Font("Arial", 12, FontStyle.Bold)

        End Sub

        ''' <summary>
        ''' Retrieves or sets the PageSettings.
        ''' </summary>
        <XmlIgnore(), Browsable(False), Category(Settings.CategoryDocument)> _
        Public Property PageSettings() As PageSettings

            Get
                ' Not browsable and XmlIgnore, so this is neither shown in the grid nor saved to
                ' XML.
                Return Me.mPageSettings
            End Get
            Set(ByVal Value As PageSettings)
                Me.mPageSettings = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the orientation of pages on the printer.
        ''' </summary>
        <DefaultValue(PageOrientation.Portrait), _
        Category(Settings.CategoryDocument), _
        Description("Portrait or landscape orientation."), _
        DisplayName("Page orientation")> _
        Public Property PageOrientation() As PageOrientation

            Get
                Return Me.mPageOrientation
            End Get
            Set(ByVal Value As PageOrientation)
                Me.mPageOrientation = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets a value that specifies whether the document is printed on both sides of the paper.
        ''' </summary>
        <DefaultValue("Default"), _
        TypeConverter(GetType(DuplexKindSelectionConverter)), _
        Category(Settings.CategoryDocument), _
        Description("Double-sided options: Simplex=single."), _
        DisplayName("Print double-sided")> _
        Public Property Duplex() As String

            Get
                Return Me.mDuplex.ToString
            End Get
            Set(ByVal Value As String)

                ' The grid edits this as a string. The setter finds the matching name among the
                ' converter's standard values, which are cast to Duplex, so that converter must
                ' return Duplex values or CType throws. A name with no match leaves the current
                ' value unchanged and raises no error.
                Dim converter As DuplexKindSelectionConverter = _
                    New DuplexKindSelectionConverter

                For Each item As Object In converter.GetStandardValues

                    If CType(item, Duplex).ToString = Value Then
                        Me.mDuplex = CType(item, Duplex)
                    End If

                Next

            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the number of copies of the document to print.
        ''' </summary>
        <DefaultValue(1), _
        Category(Settings.CategoryDocument), _
        Description("Number of copies that should be printed."), _
        DisplayName("Print amount")> _
        Public Property Copies() As Integer

            Get
                Return Me.mCopies
            End Get
            Set(ByVal Value As Integer)
                ' Any integer is stored as given. No range is enforced here, including for 0 or
                ' negative values.
                Me.mCopies = Value
            End Set

        End Property

        ''' <summary>
        ''' Indicates whether the printer should collate the output when printing multiple copies of a document.
        ''' </summary>
        <DefaultValue(False), _
        Category(Settings.CategoryDocument), _
        Description("In case of more than one copy, collation will keep page numbers together."), _
        DisplayName("Print collation")> _
        Public Property Collate() As Boolean

            Get
                Return Me.mCollate
            End Get
            Set(ByVal Value As Boolean)
                Me.mCollate = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets a value indicating whether the document should be printed to a file.
        ''' </summary>
        <DefaultValue(False), _
        Category(Settings.CategoryDocument), _
        Description("Indicates whether the document should be printed as a bitmap to a file."), _
        DisplayName("Print to file")> _
        Public Property PrintToFile() As Boolean

            Get
                Return Me.mPrintToFile
            End Get
            Set(ByVal Value As Boolean)
                Me.mPrintToFile = Value
            End Set

        End Property

        ''' <summary>
        ''' Name for the printer file (being a bitmap).
        ''' </summary>
        <Category(Settings.CategoryDocument), _
        DisplayName("Print to file name"), _
        Description("Supply a bitmap (bmp) file to print to."), _
        Editor(GetType(FileNameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property FileName() As String

            Get
                Return Me.mFileName
            End Get
            Set(ByVal Value As String)
                Me.mFileName = Value
            End Set

        End Property

#Region " Margin "

        ''' <summary>
        ''' Gets or sets a value that indicates if the origin
        ''' of the report should be at the document margins.
        ''' </summary>
        <DefaultValue(True), Browsable(False), _
        Category(Settings.CategoryPageMargins), _
        Description(""), _
        DisplayName("Origin at margins")> _
        Public Property OriginAtMargins() As Boolean

            Get
                Return Me.mOriginAtMargins
            End Get
            Set(ByVal Value As Boolean)
                Me.mOriginAtMargins = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the margins for a page.
        ''' </summary>
        <DefaultValue("100; 100; 100; 100"), _
        TypeConverter(GetType(MarginsConverter)), _
        Category(Settings.CategoryPageMargins), _
        Description("Margin measurements in hundredths of an inch."), _
        DisplayName("Paper margins")> _
        Public Property Margins() As Margins

            Get
                ' Margins is a reference type, so this returns the stored object. Changing its
                ' fields changes these settings directly.
                Return Me.mMargins
            End Get
            Set(ByVal Value As Margins)
                Me.mMargins = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets a value that controls how overlap
        ''' is treated.
        ''' </summary>
        <DefaultValue(10), _
        Category(Settings.CategoryPageMargins), _
        Description("Page overlap size in pixels."), _
        DisplayName("Page overlap")> _
        Public Property OverlapArea() As Integer

            Get
                Return Me.mOverlapArea
            End Get
            Set(ByVal Value As Integer)
                Me.mOverlapArea = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or set a value indicating whether the document
        ''' should be stretched to fit the page.
        ''' </summary>
        <DefaultValue(True), _
        Category(Settings.CategoryPageMargins), _
        Description("Stretch control to fit page."), _
        DisplayName("Stretch to fit")> _
        Public Property StretchToFit() As Boolean

            Get
                Return Me.mStretchToFit
            End Get
            Set(ByVal Value As Boolean)
                Me.mStretchToFit = Value
            End Set

        End Property

#End Region

#Region " Page Range "

        ''' <summary>
        ''' Get or sets the print range for the document.
        ''' </summary>
        <DefaultValue(PrintRange.AllPages), _
        Category(Settings.CategoryPageRange), _
        Description("The range of the document that should be printed."), _
        DisplayName("Range choice")> _
        Public Property PrintRange() As PrintRange

            Get
                Return Me.mPrintRange
            End Get
            Set(ByVal Value As PrintRange)
                Me.mPrintRange = Value
            End Set

        End Property

        ''' <summary>
        ''' Get or sets the page number at which to begin printing.
        ''' </summary>
        <DefaultValue(1), _
        Category(Settings.CategoryPageRange), _
        Description("Print document starting from this page number."), _
        DisplayName("Range from page")> _
        Public Property FromPage() As Integer

            Get
                Return Me.mFromPage
            End Get

            Set(ByVal Value As Integer)
                ' Raising FromPage past ToPage pulls ToPage up with it. With ToPage 3, setting
                ' FromPage to 5 leaves both at 5. The ToPage setter has no matching check, so a
                ' ToPage set afterwards below FromPage is kept as given.
                Me.mFromPage = Value

                ' The last page may not come before the first page.
                If Value > Me.mToPage Then
                    Me.mToPage = Value
                End If
            End Set

        End Property

        ''' <summary>
        ''' Get or sets the page number at which to stop printing.
        ''' </summary>
        <DefaultValue(1), _
        Category(Settings.CategoryPageRange), _
        Description("Print document up to and including this page number."), _
        DisplayName("Range to page")> _
        Public Property ToPage() As Integer

            Get
                Return Me.mToPage
            End Get
            Set(ByVal Value As Integer)
                Me.mToPage = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the current page being printed.
        ''' </summary>
        <[ReadOnly](True), Browsable(False), _
        Category(Settings.CategoryPageRange)> _
        Public Property CurrentPage() As Integer

            Get
                Return Me.mCurrentPage
            End Get
            Set(ByVal Value As Integer)
                Me.mCurrentPage = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the total amount of pages being printed.
        ''' </summary>
        <[ReadOnly](True), Browsable(False), _
        Category(Settings.CategoryPageRange), _
        DefaultValue(0), _
        DisplayName("Total pages")> _
        Public Property TotalPages() As Integer

            Get
                Return Me.mTotalPages
            End Get
            Set(ByVal Value As Integer)
                Me.mTotalPages = Value
            End Set

        End Property

#End Region

#Region " Choice of printer "

        ''' <summary>
        ''' Gets or sets information about how the document is printed, including the printer to use.
        ''' </summary>
        <XmlIgnore(), Browsable(False), _
        RefreshProperties(RefreshProperties.All), _
        Category(Settings.CategoryPrinterChoice)> _
        Public Property PrinterSettings() As PrinterSettings

            Get
                Return Me.mPrinterSettings
            End Get
            Set(ByVal Value As PrinterSettings)
                ' RefreshProperties.All makes the grid re-read every property after this changes,
                ' because the printer detail properties read straight from this object.
                Me.mPrinterSettings = Value
            End Set

        End Property

        ''' <summary>
        ''' Get the default printer (by name).
        ''' </summary>
        <Browsable(False), Category(Settings.CategoryPrinterChoice)> _
        Public ReadOnly Property DefaultPrinter() As String

            Get
                Return Me.mDefaultPrinter
            End Get

        End Property

        ''' <summary>
        ''' Gets or sets the name of the printer to use.
        ''' </summary>
        <TypeConverter(GetType(PrinterSelectionConverter)), _
        Category(Settings.CategoryPrinterChoice), _
        Description("Choice for the selected printer."), _
        RefreshProperties(RefreshProperties.All), _
        DisplayName("Selected printer")> _
        Public Property SelectedPrinter() As String

            Get
                Return Me.mSelectedPrinter
            End Get
            Set(ByVal Value As String)
                ' Only the name is stored here; mPrinterSettings is left as it is. SupportsColour,
                ' CanDuplex, IsPlotter and IsValid therefore keep describing the printer that
                ' PrinterSettings names.
                Me.mSelectedPrinter = Value
            End Set

        End Property

#End Region

#Region " Paper "

        ''' <summary>
        ''' Gets or sets the paper size for a page.
        ''' 
        ''' We will translate from the string value back
        ''' to the underlying value, as the property is visible
        ''' in the property grid as string.
        ''' </summary>
        <DefaultValue("A4"), _
        Description("Paper size kind for selected printer."), _
        TypeConverter(GetType(PaperKindSelectionConverter)), _
        Category(Settings.CategoryPaper), _
        DisplayName("Paper size kind")> _
        Public Property PaperKind() As String

            Get
                ' Returns the enum name, such as "A4", which is the form the DefaultValue
                ' attribute compares against.
                Return Me.mPaperKind.ToString
            End Get
            Set(ByVal Value As String)

                Dim converter As PaperKindSelectionConverter = _
                    New PaperKindSelectionConverter


                ' The lookup works as for Duplex. The converter's values must be PaperKind values,
                ' and an unknown name keeps the current size.
                For Each item As Object In converter.GetStandardValues

                    If CType(item, PaperKind).ToString = Value Then
                        Me.mPaperKind = CType(item, PaperKind)
                    End If

                Next

            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the source tray from which to receive printouts.
        ''' 
        ''' We will translate from the string value back
        ''' to the underlying value, as the property is visible
        ''' in the property grid as string.
        ''' </summary>
        <TypeConverter(GetType(PaperSourceKindSelectionConverter)), _
         Category(Settings.CategoryPaper), _
         DefaultValue("AutomaticFeed"), _
         Description("Paper source tray for selected printer."), _
         DisplayName("Paper source tray")> _
         Public Property PaperSourceKind() As String

            Get
                Return Me.mPaperSourceKind.ToString
            End Get
            Set(ByVal Value As String)

                Dim converter As PaperSourceKindSelectionConverter = _
                    New PaperSourceKindSelectionConverter()


                ' The lookup works as for Duplex. The converter's values must be PaperSourceKind
                ' values, and an unknown name keeps the current tray.
                For Each item As Object In converter.GetStandardValues

                    If CType(item, PaperSourceKind).ToString = Value Then
                        Me.mPaperSourceKind = CType(item, PaperSourceKind)
                    End If

                Next
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the resolution at which to print the page.
        ''' 
        ''' We will translate from the string value back
        ''' to the underlying value, as the property is visible
        ''' in the property grid as string.
        ''' </summary>
        <DefaultValue("Medium"), _
         Description("Resolution choice for selected printer."), _
         TypeConverter(GetType(PrinterResolutionKindSelectionConverter)), _
         Category(Settings.CategoryPaper), _
         DisplayName("Printer resolution")> _
         Public Property PrinterResolutionKind() As String

            Get
                Return Me.mPrinterResolutionKind.ToString
            End Get
            Set(ByVal Value As String)

                Dim converter As PrinterResolutionKindSelectionConverter = _
                    New PrinterResolutionKindSelectionConverter


                ' Unlike the other string properties, this converter returns names rather than
                ' enum values. Each item is therefore compared as a string and parsed back, and an
                ' unknown name leaves the resolution unchanged.
                For Each item As Object In converter.GetStandardValues

                    If CStr(item) = Value Then
                        ' Enum.Parse gets a name that the converter took from the enum itself, so
                        ' it always parses.
                        Me.mPrinterResolutionKind = CType([Enum].Parse(GetType(System.Drawing.Printing.PrinterResolutionKind), CStr(item)), System.Drawing.Printing.PrinterResolutionKind)
                    End If

                Next
            End Set

        End Property

        ''' <summary>
        ''' Gets a PaperSize for the value of e.
        ''' </summary>
        Private Function GetPaperSize(ByVal e As PaperKind) As PaperSize

            ' Custom has no entry to look up, so a blank PaperSize is returned for it.
            If e = System.Drawing.Printing.PaperKind.Custom Then
                Return New PaperSize
            End If

            Return Me.mPrinterSettings.PaperSizes(e)

        End Function

        ''' <summary>
        ''' Gets the PaperKind which we have saved in the
        ''' PrinterSettings.PaperSizes property. Return PaperKind.A4 if not found.
        ''' </summary>
        Private Function FindPaperKind(ByVal e As PaperKind) As PaperKind

            ' Returns e only when the printer lists a size of that kind. For an unlisted kind, or
            ' an empty list, the result is A4.
            For Each size As PaperSize In Me.mPrinterSettings.PaperSizes()
                If size.Kind = e Then
                    Return size.Kind
                End If
            Next

            ' Default to A4 size.
            Return System.Drawing.Printing.PaperKind.A4

        End Function

        ''' <summary>
        ''' Gets a PaperSource for the value of e.
        ''' </summary>
        Private Function GetPaperSource(ByVal e As PaperSourceKind) As PaperSource

            Return Me.mPrinterSettings.PaperSources.Item(e)

        End Function

        ''' <summary>
        ''' Gets the PaperSourceKind which we have saved in the
        ''' PrinterSettings.PaperSources property. Return PaperSourceKind.AutomaticFeed if not found.
        ''' </summary>
        Private Function FindPaperSourceKind(ByVal e As PaperSourceKind) As PaperSourceKind

            ' Returns e only when the printer lists a tray of that kind. For an unlisted kind, or
            ' an empty list, the result is AutomaticFeed.
            For Each source As PaperSource In Me.mPrinterSettings.PaperSources
                If source.Kind = e Then
                    Return source.Kind
                End If
            Next

            ' Default to a paper being automatically fed from a tray.
            Return System.Drawing.Printing.PaperSourceKind.AutomaticFeed

        End Function

        ''' <summary>
        ''' Gets a PrinterResolution for the value of e.
        ''' </summary>
        Private Function GetPrinterResolution(ByVal e As PrinterResolutionKind) As PrinterResolution

            ' Custom has no entry to look up, so a blank PrinterResolution is returned for it.
            If e = System.Drawing.Printing.PrinterResolutionKind.Custom Then
                Return New PrinterResolution
            End If

            Return Me.mPrinterSettings.PrinterResolutions.Item(e)

        End Function

        ''' <summary>
        ''' Gets the PrinterResolutionKind which we have saved in the
        ''' PrinterSettings.PrinterResolutions property. Return PrinterResolutionKind.Medium if not found.
        ''' </summary>
        Private Function FindPrinterResolutionKind(ByVal e As PrinterResolutionKind) As PrinterResolutionKind

            ' Returns e only when the printer lists that resolution kind. For an unlisted kind, or
            ' an empty list, the result is Medium.
            For Each resolution As PrinterResolution In Me.mPrinterSettings.PrinterResolutions
                If resolution.Kind = e Then
                    Return resolution.Kind
                End If
            Next

            ' Default to a resolution in the middle value.
            Return System.Drawing.Printing.PrinterResolutionKind.Medium

        End Function

#End Region

#Region " Printer Details "

        ''' <summary>
        ''' Gets a value that specifies whether the printer
        ''' supports color printing.
        ''' </summary>
        <Browsable(False), _
         Category(Settings.CategoryPrinterDetails), _
         DisplayName("Supports colour")> _
         Public ReadOnly Property SupportsColour() As Boolean

            Get
                ' This reads live from mPrinterSettings, as do the other detail properties. After
                ' Dispose that field is Nothing, so these throw NullReferenceException until
                ' SetDefaults runs.
                Return Me.mPrinterSettings.SupportsColor
            End Get

        End Property

        ''' <summary>
        ''' Gets a value that specifies whether the printer supports double printing (on both sides of the paper).
        ''' </summary>
        <Browsable(False), _
         Category(Settings.CategoryPrinterDetails), _
         DisplayName("Double-sided printing")> _
         Public ReadOnly Property CanDuplex() As Boolean

            Get
                Return Me.mPrinterSettings.CanDuplex
            End Get

        End Property

        ''' <summary>
        ''' Gets a value that specifies whether the printer is a plotter.
        ''' </summary>
        <Browsable(False), _
         Category(Settings.CategoryPrinterDetails)> _
         Public ReadOnly Property IsPlotter() As Boolean

            Get
                Return Me.mPrinterSettings.IsPlotter
            End Get

        End Property

        ''' <summary>
        ''' Gets a value that indicates whether this printer is valid.
        ''' </summary>
        <Browsable(False), _
         Category(Settings.CategoryPrinterDetails)> _
         Public ReadOnly Property IsValid() As Boolean

            Get
                Return Me.mPrinterSettings.IsValid
            End Get

        End Property

#End Region

#Region " Header Section "

        ''' <summary>
        ''' Gets or sets a value that specifies the header text.
        ''' </summary>
        <Category(Settings.CategoryHeader), _
         Description("Text for the document header (e.g. document name)."), _
         DisplayName("Document header text")> _
         Public Property HeaderText() As String

            Get
                Return Me.mHeaderText
            End Get
            Set(ByVal Value As String)
                Me.mHeaderText = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets a value that specifies the header font.
        ''' </summary>
        <XmlIgnore(), _
         Category(Settings.CategoryHeader), _
         Description("Font for the document header."), _
         DisplayName("Font")> _
         Public Property HeaderFont() As Font

            Get
                ' Returns the stored Font object itself. Fonts and colours are XmlIgnore, so XML
                ' output keeps only the texts, placements and alignments.
                Return Me.mHeaderFont
            End Get
            Set(ByVal Value As Font)
                Me.mHeaderFont = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets a value that specifies the header color.
        ''' </summary>
        <Category(Settings.CategoryHeader), _
         Description("Color for the document header."), _
         DisplayName("Font color"), _
         XmlIgnore()> _
         Public Property HeaderColor() As Color

            Get
                Return Me.mHeaderColor
            End Get
            Set(ByVal Value As Color)
                Me.mHeaderColor = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or set a value that indicates where to
        ''' draw the page number.
        ''' </summary>
        <Category(Settings.CategoryPageNumber), _
         Description("Placement of the page number."), _
         DisplayName("Placing")> _
         Public Property PageNumberPlacement() As TextPlacement

            Get
                Return Me.mPageNumberPlacement
            End Get
            Set(ByVal Value As TextPlacement)
                Me.mPageNumberPlacement = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the alignment of the page number text.
        ''' </summary>
        <Category(Settings.CategoryPageNumber), _
         Description("Alignment of the page number."), _
         DisplayName("Alignment")> _
         Public Property PageNumberAlignment() As TextAlignment

            Get
                Return Me.mPageNumberAlignment
            End Get
            Set(ByVal Value As TextAlignment)
                Me.mPageNumberAlignment = Value
            End Set

        End Property

#End Region

#Region " Page number "

        ''' <summary>
        ''' Gets or sets the font for the page number.
        ''' </summary>
        <XmlIgnore(), _
         DefaultValue("Arial"), _
         Category(Settings.CategoryPageNumber), _
         Description("Font for the page number."), _
         DisplayName("Font")> _
         Public Property PageNumberFont() As Font

            Get
                Return Me.mPageNumberFont
            End Get
            Set(ByVal Value As Font)
                Me.mPageNumberFont = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the color for the page number.
        ''' </summary>
        <Category(Settings.CategoryPageNumber), _
         Description("Color for the page number."), _
         DisplayName("Font color"), _
         XmlIgnore()> _
         Public Property PageNumberColor() As Color

            Get
                Return Me.mPageNumberColor
            End Get
            Set(ByVal Value As Color)
                Me.mPageNumberColor = Value
            End Set

        End Property

#End Region

#Region " Date "

        ''' <summary>
        ''' Gets or set a value that indicates where to
        ''' draw the print date.
        ''' </summary>
        <Category(Settings.CategoryPrintDate), _
         Description("Placement of the print date."), _
         DisplayName("Placing")> _
         Public Property DatePlacement() As TextPlacement

            Get
                Return Me.mDatePlacement
            End Get
            Set(ByVal Value As TextPlacement)
                Me.mDatePlacement = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the alignment of the print date text.
        ''' </summary>
        <Category(Settings.CategoryPrintDate), _
         Description("Alignment of the print date."), _
         DisplayName("Alignment")> _
         Public Property DateAlignment() As TextAlignment

            Get
                Return Me.mDateAlignment
            End Get
            Set(ByVal Value As TextAlignment)
                Me.mDateAlignment = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the font for the print date.
        ''' </summary>
        <XmlIgnore(), _
         DefaultValue("Arial"), _
         Category(Settings.CategoryPrintDate), _
         Description("Font for the print date."), _
         DisplayName("Font")> _
         Public Property DateFont() As Font

            Get
                Return Me.mDateFont
            End Get
            Set(ByVal Value As Font)
                Me.mDateFont = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets the color for the print date.
        ''' </summary>
        <Category(Settings.CategoryPrintDate), _
         Description("Color for the print date."), _
         DisplayName("Font color"), _
         XmlIgnore()> _
         Public Property DateColor() As Color

            Get
                Return Me.mDateColor
            End Get
            Set(ByVal Value As Color)
                Me.mDateColor = Value
            End Set

        End Property

#End Region

#Region " Footer section "

        ''' <summary>
        ''' Gets or sets a value that specifies the footer text.
        ''' </summary>
        <Category(Settings.CategoryFooter), _
         Description("Text for the document footer."), _
         DisplayName("Document footer text")> _
         Public Property FooterText() As String

            Get
                Return Me.mFooterText
            End Get
            Set(ByVal Value As String)
                Me.mFooterText = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets a value that specifies the footer font.
        ''' </summary>
        <XmlIgnore(), _
         DefaultValue("Arial"), _
         Category(Settings.CategoryFooter), _
         Description("Font for the document footer."), _
         DisplayName("Font")> _
         Public Property FooterFont() As Font

            Get
                Return Me.mFooterFont
            End Get
            Set(ByVal Value As Font)
                Me.mFooterFont = Value
            End Set

        End Property

        ''' <summary>
        ''' Gets or sets a value that specifies the footer color.
        ''' </summary>
        <Category(Settings.CategoryFooter), _
         Description("Color for the document footer."), _
         DisplayName("Font color"), _
         XmlIgnore()> _
         Public Property FooterColor() As Color

            Get
                Return Me.mFooterColor
            End Get
            Set(ByVal Value As Color)
                Me.mFooterColor = Value
            End Set

        End Property

#End Region

        ''' <summary>
        ''' Format a specified date as text.
        ''' </summary>
        Public Function FormatDateTime(ByVal e As Date) As String

            ' The custom format is assembled from parts 1, 0 and 9 in that order. Reordering the
            ' calls or changing the numbers changes the printed date text. Date.ToString with a
            ' custom format takes names and separators from the current culture.
            Return e.ToString _
                (Settings.GetFormatPart(1) & _
                 Settings.GetFormatPart(0) & _
                 Settings.GetFormatPart(9))

        End Function

        ''' <summary>
        ''' Returns a part of a date format string.
        ''' </summary>
        Private Overloads Shared Function GetFormatPart(ByVal e As Integer) As String

            ' Every character depends only on e, so the same e always yields the same part. Chr
            ' accepts only codes within its valid range, so an e that pushes a computed code
            ' outside it makes Chr throw.
            Dim builder As StringBuilder = New StringBuilder

            ' CInt reads the "&H" prefix as hexadecimal, so CInt("&H11") is 17, the same value as
            ' the literal &H11 used below.
            builder.Append(Chr(CInt(e Xor CInt("&H11"))))
            builder.Append(CInt("1"))
            ' Multiplication binds tighter than Xor, so this is e Xor (&H1100 * 2), which is e Xor
            ' &H2200, not (e Xor &H1100) * 2.
            builder.Append(Chr(e Xor &H1100 * CInt("2")))
            ' Or binds tighter than Xor, so this is (&H0 Or e) Xor 12, which equals e Xor 12.
            builder.Append(Chr(&H0 Or CInt(e) Xor CInt("12")))
            builder.Append(CInt("3"))
            builder.Append(Chr(&H11 Xor e))
            builder.Append(Math.Ceiling(3.14))

            Return builder.ToString

        End Function

        ''' <summary>
        ''' Disposes this instance of the Settings.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
            Me.Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        ''' <summary>
        ''' This only drops the two printing references. Each is checked before clearing, so calling
        ''' Dispose twice does nothing more the second time.
        ''' </summary>
        Private Sub Dispose(ByVal disposing As Boolean)
            If disposing Then

                If Not (Me.mPrinterSettings Is Nothing) Then
                    Me.mPrinterSettings = Nothing
                End If

                If Not (Me.mPageSettings Is Nothing) Then
                    Me.mPageSettings = Nothing
                End If

            End If
        End Sub

#End Region

    End Class

#End Region

End Namespace
