' Holds one set of print options (printer, paper, copies, page range, margins and header, footer,
' page-number and date text styling) for editing in a PropertyGrid and for saving with
' XmlSerializer. SetDefaults must run first: it creates the PrinterSettings and PageSettings
' objects and fills every backing field, and SelectedPrinter reads through the PrinterSettings
' object. Duplex, paper size, paper source and resolution are kept as enum fields but exposed as
' their enum names, so the selection converters can offer strings and Enum.Parse turns the chosen
' string back into the enum. Members marked XmlIgnore (the printer and page objects, fonts and
' colours) are not written to XML. A shared constructor checks the licence once, before the type
' is first used.
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.Windows.Forms.Design
Imports System.ComponentModel.PropertyDescriptor
Imports System.IO
Imports System.Xml.Serialization

Namespace PrintDocument


    ''' <summary>
    ''' DefaultProperty makes SelectedPrinter the entry a PropertyGrid selects first when this
    ''' object is shown, and the LicenseProvider attribute names the provider that the shared
    ''' constructor's LicenseManager.Validate call consults.
    ''' </summary>
    <Serializable(), _
    LicenseProvider(GetType(Global.Licensing.ComponentLicenseProvider)), _
    DefaultProperty("SelectedPrinter")> _
    Public NotInheritable Class Settings
        Implements IDisposable

        ''' <summary>
        ''' Stays Nothing until SetDefaults or the PrinterSettings setter assigns it, and
        ''' SelectedPrinter dereferences it in both its getter and its setter.
        ''' </summary>
        Private _PrinterSettings As System.Drawing.Printing.PrinterSettings
        Private _PageSettings As System.Drawing.Printing.PageSettings

#Region "DefaultText"
        Private DefaultHeaderText As String
        Private DefaultFooterText As String

#End Region ' DefaultText
#Region "Defaults"
        ''' <summary>
        ''' These fields hold the live values behind the public properties; the enum-typed ones are
        ''' stored as enums even where the property exposes a string.
        ''' </summary>
        Private _paperKind As System.Drawing.Printing.PaperKind
        Private _paperSourceKind As System.Drawing.Printing.PaperSourceKind
        Private _printerResolutionKind As System.Drawing.Printing.PrinterResolutionKind
        Private _pageOrientation As PageOrientation
        Private _duplex As System.Drawing.Printing.Duplex
        Private _collate As Boolean
        Private _copies As Integer
        Private _pageRange As System.Drawing.Printing.PrintRange
        Private _fromPage As Integer
        Private _toPage As Integer
        Private _printToFile As Boolean
        Private _fileName As String
        Private _pageMargins As System.Drawing.Printing.Margins
        Private _originAtMargins As Boolean
        Private _overlapArea As Integer
        Private _stretchToFit As Boolean
        Private _lastPageOverlap As Integer
        Private _totalPages As Integer
        Private _headerText As String
        Private _headerFont As System.Drawing.Font
        Private _headerColor As System.Drawing.Color
        Private _footerText As String
        Private _footerFont As System.Drawing.Font
        Private _footerColor As System.Drawing.Color
        Private _pageNumberPlacement As TextPlacement
        Private _pageNumberAlignment As TextAlignment
        Private _pageNumberFont As System.Drawing.Font
        Private _pageNumberColor As System.Drawing.Color
        Private _datePlacement As TextPlacement
        Private _dateAlignment As TextAlignment
        Private _dateFont As System.Drawing.Font
        Private _dateColor As System.Drawing.Color
        Private _defaultFont As System.Drawing.Font
#End Region ' Defaults

        ''' <summary>
        ''' The Category attributes below repeat these texts as literals rather than using the
        ''' constants, so editing a constant alone does not change how the grid groups the
        ''' properties.
        ''' </summary>
        Private Const CategoryPrinter As String = "Choice of printer"
        Private Const CategoryPrinterDetails As String = "Printer Details"
        Private Const CategoryDocument As String = "Document"
        Private Const CategoryPageMargins As String = "Page Margins"
        Private Const CategoryPageRange As String = "Page Range"
        Private Const CategoryPaper As String = "Paper"
        Private Const CategoryHeader As String = "Text Above (Header)"
        Private Const CategoryFooter As String = "Text Below (Footer)"
        Private Const CategoryPageNumber As String = "Text Page Number"
        Private Const CategoryPrintDate As String = "Text Print Date"


        ''' <summary>
        ''' Replaces every setting with its starting value, including new PrinterSettings and
        ''' PageSettings objects, which .NET initialises from the system's default printer. The enum
        ''' and margin fields set here are held separately and are not copied into those two objects
        ''' by this method.
        ''' </summary>
        Public Sub SetDefaults()
            _PrinterSettings = New System.Drawing.Printing.PrinterSettings
            _PageSettings = New System.Drawing.Printing.PageSettings

            ' Kept as enums; the PaperKind, PaperSourceKind and PrinterResolutionKind properties
            ' return these as names, for example "A4", "AutomaticFeed" and "Medium".
            _paperKind = System.Drawing.Printing.PaperKind.A4
            _paperSourceKind = System.Drawing.Printing.PaperSourceKind.AutomaticFeed
            _printerResolutionKind = System.Drawing.Printing.PrinterResolutionKind.Medium

            _pageOrientation = PageOrientation.Portrait
            _duplex = System.Drawing.Printing.Duplex.Simplex
            _collate = False
            _copies = 1

            ' With AllPages the FromPage and ToPage values of 1 are only placeholders; both start
            ' equal so the range is a single page if SomePages is chosen.
            _pageRange = System.Drawing.Printing.PrintRange.AllPages
            _fromPage = 1
            _toPage = 1

            _stretchToFit = False
            _fileName = String.Empty
            ' The Margins constructor takes left, right, top and bottom in hundredths of an inch,
            ' so 100 gives one inch on every side.
            _pageMargins = New System.Drawing.Printing.Margins(100, 100, 100, 100)
            _originAtMargins = False
            _totalPages = 0
            _printToFile = False
            ' Matches the DefaultValue(10) on OverlapArea, so a freshly defaulted object shows
            ' this value as unchanged in the grid.
            _overlapArea = 10

            _headerText = "Header (Left)"
            ' The Font(String, Single, FontStyle) constructor measures size in points, so the
            ' header is 18 pt bold Arial, the footer 14 pt and the page number, date and default
            ' font 12 pt.
            _headerFont = New System.Drawing.Font("Arial", 18, System.Drawing.FontStyle.Bold)
            _headerColor = System.Drawing.Color.Black
            _footerText = "Footer (Left)"
            _footerFont = New System.Drawing.Font("Arial", 14, System.Drawing.FontStyle.Bold)
            _footerColor = System.Drawing.Color.Black
            _pageNumberPlacement = TextPlacement.Footer
            _pageNumberAlignment = TextAlignment.Right
            _pageNumberFont = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
            _pageNumberColor = System.Drawing.Color.Black
            _datePlacement = TextPlacement.Footer
            _dateAlignment = TextAlignment.Left
            _dateFont = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
            _dateColor = System.Drawing.Color.Black

            _defaultFont = New System.Drawing.Font("Arial", 12, System.Drawing.FontStyle.Bold)
        End Sub

#Region "Document"

        ''' <summary>
        ''' Hidden from the grid and skipped by XmlSerializer, so after loading from XML this stays
        ''' Nothing until code assigns it or calls SetDefaults.
        ''' </summary>
        <XmlIgnore(), _
        Browsable(False), _
        Category("Document")> _
        Public Property PageSettings() As System.Drawing.Printing.PageSettings
            Get
                Return _PageSettings
            End Get
            Set(ByVal Value As System.Drawing.Printing.PageSettings)
                _PageSettings = Value
            End Set
        End Property

        ''' <summary>
        ''' Stores the enum value directly, unlike Duplex and the paper properties, which go through
        ''' strings.
        ''' </summary>
        <Category("Document"), _
        DisplayName("Page orientation"), _
        Description("Portrait or landscape orientation."), _
        DefaultValue(0)> _
        Public Property PageOrientation() As PageOrientation
            Get
                Return _pageOrientation
            End Get
            Set(ByVal Value As PageOrientation)
                _pageOrientation = Value
            End Set
        End Property


        ''' <summary>
        ''' Exposed as a string so DuplexKindSelectionConverter can present a list of names;
        ''' DefaultValue("Simplex") is a string so that it compares against the getter's ToString
        ''' result.
        ''' </summary>
        <Category("Document"), _
        DisplayName("Print double-sided"), _
        Description("Double-sided options: Simplex=single."), _
        DefaultValue("Simplex"), _
        TypeConverter(GetType(DuplexKindSelectionConverter))> _
        Public Property Duplex() As String
            Get
                Return _duplex.ToString
            End Get
            Set(ByVal Value As String)
                ' Enum.Parse here is case-sensitive: "Vertical" becomes Duplex.Vertical, while
                ' "vertical" or any unknown name raises ArgumentException, and Nothing raises
                ' ArgumentNullException, leaving _duplex unchanged in both cases.
                _duplex = CType([Enum].Parse(GetType(System.Drawing.Printing.Duplex), Value), System.Drawing.Printing.Duplex)
            End Set
        End Property

        ''' <summary>
        ''' Stored as given with no range check, so zero or negative counts pass through to whatever
        ''' code reads this value.
        ''' </summary>
        <Category("Document"), _
        DefaultValue(1), _
        DisplayName("Print amount"), _
        Description("Number of copies that should be printed.")> _
        Public Property Copies() As Integer
            Get
                Return _copies
            End Get
            Set(ByVal Value As Integer)
                _copies = Value
            End Set
        End Property

        <Category("Document"), _
        DefaultValue(False), _
        DisplayName("Print collation"), _
        Description("In case of more than one copy, collation will keep page numbers together.")> _
        Public Property Collate() As Boolean
            Get
                Return _collate
            End Get
            Set(ByVal Value As Boolean)
                _collate = Value
            End Set
        End Property

        <Category("Document"), _
        DefaultValue(False), _
        DisplayName("Print to file"), _
        Description("Indicates whether the document should be printed as a bitmap to a file.")> _
        Public Property PrintToFile() As Boolean
            Get
                Return _printToFile
            End Get
            Set(ByVal Value As Boolean)
                _printToFile = Value
            End Set
        End Property

        ''' <summary>
        ''' FileNameEditor gives the grid entry a browse button that opens a file dialog and writes
        ''' the chosen path back through this setter.
        ''' </summary>
        <Category("Document"), _
        DisplayName("Print to file name"), _
        Description("Supply a bitmap (bmp) file to print to."), _
        Editor(GetType(FileNameEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property FileName() As String
            Get
                Return _fileName
            End Get
            Set(ByVal Value As String)
                _fileName = Value
            End Set
        End Property
#End Region

#Region "Page Margins"

        ''' <summary>
        ''' Hidden from the grid, but still written by XmlSerializer whenever it differs from the
        ''' default False.
        ''' </summary>
        <Category("Page Margins"), _
        DisplayName("Origin at margins"), Browsable(False), _
        Description(""), DefaultValue(False)> _
        Public Property OriginAtMargins() As Boolean
            Get
                Return _originAtMargins
            End Get
            Set(ByVal Value As Boolean)
                _originAtMargins = Value
            End Set
        End Property

        ''' <summary>
        ''' MarginsConverter lets the grid show and edit the four margins as one text value and
        ''' converts that text back into a Margins object.
        ''' </summary>
        <Category("Page Margins"), _
        DefaultValue("100; 100; 100; 100"), _
        DisplayName("Paper margins"), _
        Description("Margin measurements in hundredths of an inch."), _
        TypeConverter(GetType(MarginsConverter))> _
        Public Property Margins() As System.Drawing.Printing.Margins
            Get
                Return _pageMargins
            End Get
            Set(ByVal Value As System.Drawing.Printing.Margins)
                _pageMargins = Value
            End Set
        End Property

        ''' <summary>
        ''' Stored without validation; SetDefaults starts it at 10.
        ''' </summary>
        <Category("Page Margins"), _
        DisplayName("Page overlap"), _
        Description("Page overlap size in pixels."), _
        DefaultValue(10)> _
        Public Property OverlapArea() As Integer
            Get
                Return _overlapArea
            End Get
            Set(ByVal Value As Integer)
                _overlapArea = Value
            End Set
        End Property

        <Category("Page Margins"), _
        DefaultValue(False), _
        DisplayName("Stretch to fit"), _
        Description("Stretch control to fit page.")> _
        Public Property StretchToFit() As Boolean
            Get
                Return _stretchToFit
            End Get
            Set(ByVal Value As Boolean)
                _stretchToFit = Value
            End Set
        End Property

#End Region

#Region "Page Range"

        ''' <summary>
        ''' The enum value decides whether FromPage and ToPage are meant to apply; this class stores
        ''' all three independently and does not check them against each other.
        ''' </summary>
        <Category("Page Range"), _
        DefaultValue(0), _
        DisplayName("Range choice"), _
        Description("The range of the document that should be printed.")> _
        Public Property PrintRange() As System.Drawing.Printing.PrintRange
            Get
                Return _pageRange
            End Get
            Set(ByVal Value As System.Drawing.Printing.PrintRange)
                _pageRange = Value
            End Set
        End Property

        ''' <summary>
        ''' Not compared with ToPage or TotalPages here, so a FromPage of 5 with a ToPage of 1 is
        ''' kept exactly as entered.
        ''' </summary>
        <Category("Page Range"), _
        DefaultValue(1), _
        DisplayName("Range from page"), _
        Description("Print document starting from this page number.")> _
        Public Property FromPage() As Integer
            Get
                Return _fromPage
            End Get
            Set(ByVal Value As Integer)
                _fromPage = Value
            End Set
        End Property

        <Category("Page Range"), _
        DefaultValue(1), _
        DisplayName("Range to page"), _
        Description("Print document up to and including this page number.")> _
        Public Property ToPage() As Integer
            Get
                Return _toPage
            End Get
            Set(ByVal Value As Integer)
                _toPage = Value
            End Set
        End Property

        <Category("Page Range"), _
        Browsable(False), _
        [ReadOnly](True)> _
        Public Property CurrentPage() As Integer
            Get
                Return 0
            End Get
            Set(ByVal Value As Integer)
            End Set
        End Property

        ''' <summary>
        ''' ReadOnly only stops edits in a PropertyGrid; code and XmlSerializer can still assign it
        ''' through the setter.
        ''' </summary>
        <Category("Page Range"), _
        DefaultValue(0), _
        DisplayName("Total pages"), _
        Browsable(False), _
        [ReadOnly](True)> _
        Public Property TotalPages() As Integer
            Get
                Return _totalPages
            End Get
            Set(ByVal Value As Integer)
                _totalPages = Value
            End Set
        End Property
#End Region

#Region "Choice of printer"

        ''' <summary>
        ''' RefreshProperties.All makes the grid re-read every property and its descriptors after
        ''' this value changes; XmlIgnore keeps the object out of saved XML.
        ''' </summary>
        <XmlIgnore(), _
        Browsable(False), _
        Category("Choice of printer"), RefreshProperties(RefreshProperties.All)> _
        Public Property PrinterSettings() As System.Drawing.Printing.PrinterSettings
            Get
                Return _PrinterSettings
            End Get
            Set(ByVal Value As System.Drawing.Printing.PrinterSettings)
                _PrinterSettings = Value
            End Set
        End Property


        ''' <summary>
        ''' Builds a fresh PrinterSettings on every read, and a new PrinterSettings starts on the
        ''' system default printer, so this reflects the current default rather than the selected
        ''' printer.
        ''' </summary>
        <Category("Choice of printer"), Browsable(False)> _
        Public ReadOnly Property DefaultPrinter() As String
            Get
                Return New System.Drawing.Printing.PrinterSettings().PrinterName
            End Get
        End Property

        ''' <summary>
        ''' PrinterSelectionConverter supplies the printer names the grid offers, and
        ''' RefreshProperties.All makes the grid re-read every property after a new printer is
        ''' picked.
        ''' </summary>
        <Category("Choice of printer")> _
        <Description("Choice for the selected printer.") _
        , RefreshProperties(RefreshProperties.All) _
        , DisplayName("Selected printer") _
        , TypeConverter(GetType(PrinterSelectionConverter))> _
        Public Property SelectedPrinter() As String
            Get
                ' Requires _PrinterSettings to be assigned first; before SetDefaults or the
                ' PrinterSettings setter has run, both the getter and the setter throw
                ' NullReferenceException.
                Return _PrinterSettings.PrinterName
            End Get
            Set(ByVal Value As String)
                _PrinterSettings.PrinterName = Value
            End Set
        End Property
#End Region

#Region "Paper"

        ''' <summary>
        ''' Exposed as the enum name so PaperKindSelectionConverter can list sizes as text;
        ''' DefaultValue("A4") matches the string that SetDefaults produces.
        ''' </summary>
        <Category("Paper") _
        , TypeConverter(GetType(PaperKindSelectionConverter)) _
        , DisplayName("Paper size kind") _
        , Description("Paper size kind for selected printer."), DefaultValue("A4")> _
        Public Property PaperKind() As String
            Get
                Return _paperKind.ToString
            End Get
            Set(ByVal Value As String)
                ' Same parsing as Duplex: "Letter" becomes PaperKind.Letter, while an unknown or
                ' wrongly cased name raises ArgumentException and keeps the previous size.
                _paperKind = CType([Enum].Parse(GetType(System.Drawing.Printing.PaperKind), Value), System.Drawing.Printing.PaperKind)
            End Set
        End Property


        ''' <summary>
        ''' The string form is handled by PaperSourceKindSelectionConverter in the grid, and
        ''' "AutomaticFeed" matches the value SetDefaults assigns.
        ''' </summary>
        <Category("Paper"), _
        DisplayName("Paper source tray"), _
         Description("Paper source tray for selected printer."), _
         DefaultValue("AutomaticFeed"), _
         TypeConverter(GetType(PaperSourceKindSelectionConverter))> _
        Public Property PaperSourceKind() As String
            Get
                Return _paperSourceKind.ToString
            End Get
            Set(ByVal Value As String)
                ' Enum.Parse also accepts numeric text, so "7" is stored as the PaperSourceKind
                ' whose value is 7, while an unmatched name raises ArgumentException.
                _paperSourceKind = CType([Enum].Parse(GetType(System.Drawing.Printing.PaperSourceKind), Value), System.Drawing.Printing.PaperSourceKind)
            End Set
        End Property


        ''' <summary>
        ''' The resolution choice is handled as text through
        ''' PrinterResolutionKindSelectionConverter, with "Medium" matching SetDefaults.
        ''' </summary>
        <TypeConverter(GetType(PrinterResolutionKindSelectionConverter)), _
        DisplayName("Printer resolution"), _
        Category("Paper"), _
        DefaultValue("Medium"), _
        Description("Resolution choice for selected printer.")> _
        Public Property PrinterResolutionKind() As String
            Get
                Return _printerResolutionKind.ToString
            End Get
            Set(ByVal Value As String)
                ' An invalid or wrongly cased name raises ArgumentException before the assignment,
                ' so the previous resolution is kept.
                _printerResolutionKind = CType([Enum].Parse(GetType(System.Drawing.Printing.PrinterResolutionKind), Value), System.Drawing.Printing.PrinterResolutionKind)
            End Set
        End Property

        Private Function GetPaperSize(ByVal e As System.Drawing.Printing.PaperKind) As System.Drawing.Printing.PaperSize
            Return Nothing
        End Function

        Private Function GetPaperKind(ByVal e As System.Drawing.Printing.PaperKind) As System.Drawing.Printing.PaperKind
            Return Nothing
        End Function


        Private Function GetPaperSource(ByVal e As System.Drawing.Printing.PaperSourceKind) As System.Drawing.Printing.PaperSource
            Return Nothing
        End Function

        Private Function GetPaperSourceKind(ByVal e As System.Drawing.Printing.PaperSourceKind) As System.Drawing.Printing.PaperSourceKind
            Return Nothing
        End Function

        Private Function GetPrinterResolution(ByVal e As System.Drawing.Printing.PrinterResolutionKind) As System.Drawing.Printing.PrinterResolution
            Return Nothing
        End Function

        Private Function GetPrinterResolutionKind(ByVal e As System.Drawing.Printing.PrinterResolutionKind) As System.Drawing.Printing.PrinterResolutionKind
            Return Nothing
        End Function

#End Region

#Region "Printer Details"
        <Browsable(False), _
        Category("Printer Details"), DisplayName("Supports colour")> _
        Public ReadOnly Property SupportsColour() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False), _
        Category("Printer Details"), DisplayName("Double-sided printing")> _
        Public ReadOnly Property CanDuplex() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False), _
        Category("Printer Details")> _
        Public ReadOnly Property IsPlotter() As Boolean
            Get
                Return True
            End Get
        End Property

        <Browsable(False), _
        Category("Printer Details")> _
        Public ReadOnly Property IsValid() As Boolean
            Get
                Return True
            End Get
        End Property

#End Region

#Region "Text Above (Header)"
        ''' <summary>
        ''' Plain strings, unlike fonts and colours, are written to XML, so header and footer text
        ''' survive a save and load while their styling does not.
        ''' </summary>
        <Category("Text Above (Header)"), _
         DisplayName("Document header text"), _
         Description("Text for the document header (e.g. document name).")> _
        Public Property HeaderText() As String
            Get
                Return _headerText
            End Get
            Set(ByVal Value As String)
                _headerText = Value
            End Set
        End Property


        ''' <summary>
        ''' Font has no parameterless constructor, which XmlSerializer needs, so it is excluded;
        ''' after XML loading the font stays Nothing unless code sets it or calls SetDefaults.
        ''' </summary>
        <Category("Text Above (Header)"), _
         DisplayName("Font"), _
         Description("Font for the document header.") _
         , XmlIgnore()> _
        Public Property HeaderFont() As System.Drawing.Font
            Get
                Return _headerFont
            End Get
            Set(ByVal Value As System.Drawing.Font)
                _headerFont = Value
            End Set
        End Property

        ''' <summary>
        ''' Excluded from XML like the fonts, so a colour chosen in the grid is lost after a save
        ''' and load.
        ''' </summary>
        <Category("Text Above (Header)"), _
         DisplayName("Font color"), _
         Description("Color for the document header.") _
         , XmlIgnore()> _
        Public Property HeaderColor() As System.Drawing.Color
            Get
                Return _headerColor
            End Get
            Set(ByVal Value As System.Drawing.Color)
                _headerColor = Value
            End Set
        End Property
#End Region

#Region "Text Page Number"
        ''' <summary>
        ''' TextPlacement chooses the band where the page number is drawn; SetDefaults puts it in
        ''' the footer, right-aligned.
        ''' </summary>
        <Category("Text Page Number"), _
         DisplayName("Placing"), _
         Description("Placement of the page number.")> _
        Public Property PageNumberPlacement() As TextPlacement
            Get
                Return _pageNumberPlacement
            End Get
            Set(ByVal Value As TextPlacement)
                _pageNumberPlacement = Value
            End Set
        End Property


        <Category("Text Page Number"), _
         DisplayName("Alignment"), _
        Description("Alignment of the page number.")> _
        Public Property PageNumberAlignment() As TextAlignment
            Get
                Return _pageNumberAlignment
            End Get
            Set(ByVal Value As TextAlignment)
                _pageNumberAlignment = Value
            End Set
        End Property

        <Category("Text Page Number"), _
         DisplayName("Font"), _
        DefaultValue("Arial"), _
        Description("Font for the page number.") _
        , XmlIgnore()> _
        Public Property PageNumberFont() As System.Drawing.Font
            Get
                Return _pageNumberFont
            End Get
            Set(ByVal Value As System.Drawing.Font)
                _pageNumberFont = Value
            End Set
        End Property

        <Category("Text Page Number"), _
         DisplayName("Font color"), _
         Description("Color for the page number.") _
         , XmlIgnore()> _
        Public Property PageNumberColor() As System.Drawing.Color
            Get
                Return _pageNumberColor
            End Get
            Set(ByVal Value As System.Drawing.Color)
                _pageNumberColor = Value
            End Set
        End Property

#End Region

#Region "Text Print Date"

        ''' <summary>
        ''' SetDefaults places the print date in the footer, aligned left, opposite the page number.
        ''' </summary>
        <Category("Text Print Date"), _
        DisplayName("Placing"), _
       Description("Placement of the print date.")> _
        Public Property DatePlacement() As TextPlacement
            Get
                Return _datePlacement
            End Get
            Set(ByVal Value As TextPlacement)
                _datePlacement = Value
            End Set
        End Property

        <Category("Text Print Date"), _
        DisplayName("Alignment"), _
        Description("Alignment of the print date.")> _
        Public Property DateAlignment() As TextAlignment
            Get
                Return _dateAlignment
            End Get
            Set(ByVal Value As TextAlignment)
                _dateAlignment = Value
            End Set
        End Property

        <Category("Text Print Date"), _
        DisplayName("Font"), _
        DefaultValue("Arial"), _
        Description("Font for the print date.") _
       , XmlIgnore()> _
        Public Property DateFont() As System.Drawing.Font
            Get
                Return _dateFont
            End Get
            Set(ByVal Value As System.Drawing.Font)
                _dateFont = Value
            End Set
        End Property

        <Category("Text Print Date"), _
        DisplayName("Font color"), _
        Description("Color for the print date.") _
       , XmlIgnore()> _
        Public Property DateColor() As System.Drawing.Color
            Get
                Return _dateColor
            End Get
            Set(ByVal Value As System.Drawing.Color)
                _dateColor = Value
            End Set
        End Property

#End Region

#Region "Text Below (Footer)"
        ''' <summary>
        ''' Serialized to XML; SetDefaults starts it as "Footer (Left)".
        ''' </summary>
        <Category("Text Below (Footer)"), _
         DisplayName("Document footer text"), _
         Description("Text for the document footer.")> _
        Public Property FooterText() As String
            Get
                Return _footerText
            End Get
            Set(ByVal Value As String)
                _footerText = Value
            End Set
        End Property

        ''' <summary>
        ''' Excluded from XML for the same reason as HeaderFont.
        ''' </summary>
        <Category("Text Below (Footer)"), _
         DisplayName("Font"), XmlIgnore(), _
         DefaultValue("Arial"), _
         Description("Font for the document footer.")> _
        Public Property FooterFont() As System.Drawing.Font
            Get
                Return _footerFont
            End Get
            Set(ByVal Value As System.Drawing.Font)
                _footerFont = Value
            End Set
        End Property

        <Category("Text Below (Footer)"), _
         DisplayName("Font color"), XmlIgnore(), _
         Description("Color for the document footer.")> _
        Public Property FooterColor() As System.Drawing.Color
            Get
                Return _footerColor
            End Get
            Set(ByVal Value As System.Drawing.Color)
                _footerColor = Value
            End Set
        End Property

#End Region

        Public Function FormatDateTime(ByVal e As DateTime) As String
            Return Nothing
        End Function

        Private Shared Function monthString(ByVal e As Integer) As String
            Return Nothing
        End Function

#Region " IDisposable Support "
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub

        Private Sub Dispose(ByVal disposing As Boolean)
        End Sub
#End Region

        ''' <summary>
        ''' Runs once, before the first instance is created or any shared member is used;
        ''' LicenseManager.Validate throws LicenseException if the provider grants no licence, and
        ''' the type then cannot be used in that application domain.
        ''' </summary>
        Shared Sub New()
            LicenseManager.Validate(GetType(Settings))
        End Sub

    End Class
End Namespace
