' Collects the options for PDF output in one XML-serializable object whose public properties are
' laid out for a PropertyGrid. Category, DisplayName and Description attributes group and label
' each property, and editors or type converters are attached where a value needs a picker or list.
' Each password value appears twice: a masked ViewPasswordWrite property that the XmlSerializer
' skips, and a string property hidden from the grid that the serializer writes instead. As a
' result, the grid and the saved file see different members. Shared Load, ReadFile and
' GetLocalDataFileName work alongside instance Save, WriteFile, Exists and DeepCopy to move the
' object between memory and disk. Security-related values use PdfSharp's enums and the color mode
' uses the enum nested in TuesPechkin's GlobalSettings.
Imports TuesPechkin
Imports System.Xml.Serialization
Imports MIROVAN.ContentConvertor.PrintDocument
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.IO
Imports System.Drawing.Design
Imports MIROVAN.ContentConvertor.PrintDocument.PrintConstants
Imports PdfSharp.Pdf.Security
Imports PdfSharp.Pdf

Namespace ContentConvertor.PDFDocument

    ''' <summary>
    ''' XmlType and XmlRoot both name the element PDFSettings, so files use that name rather than
    ''' the class name, and a reader must expect it. The class declares no constructor, so the
    ''' implicit public parameterless one is what the XmlSerializer uses when it creates an instance
    ''' on read.
    ''' </summary>
    <Serializable(), XmlType("PDFSettings"), XmlRoot("PDFSettings")> _
    Public NotInheritable Class Settings
        Implements IDisposable

#Region " Private Fields "

        ''' <summary>
        ''' Private backing fields, named after the public properties they pair with. The
        ''' XmlSerializer persists only public read/write properties, so none of these fields is
        ''' written directly.
        ''' </summary>
        Private _PrinterSettings As Printing.PrinterSettings
        Private _OutputDPI As DPIResolution
        Private _ImageDPI As DPIResolution
        Private _ImageQuality As Integer
        Private _ColorMode As GlobalSettings.DocumentColorMode
        Private _PaperKind As Drawing.Printing.PaperKind
        Private _PaperSource As Drawing.Printing.PaperSourceKind
        Private _PageOrientation As PrintDocument.PageOrientation
        Private _Margins As MarginSettings
        Private _HeaderEnabled As Boolean
        Private _FooterEnabled As Boolean
        Private _HeaderText As String
        Private _HeaderAlignment As TextAlignment
        Private _HeaderFontName As String
        Private _HeaderFontSize As Double
        Private _HeaderLine As Boolean
        Private _HeaderSpacing As Double
        Private _FooterText As String
        Private _FooterAlignment As TextAlignment
        Private _FooterFontName As String
        Private _FooterFontSize As Double
        Private _FooterLine As Boolean
        Private _FooterSpacing As Double
        Private _PageNumberPlacement As TextPlacement
        Private _PageNumberAlignment As TextAlignment
        Private _PageNumberFormat As String
        Private _DateFormat As Microsoft.VisualBasic.DateFormat
        Private _DatePlacement As TextPlacement
        Private _DateAlignment As TextAlignment
        Private _SecurityEnabled As Boolean
        Private _DataFileName As String
        ''' <summary>
        ''' These three ViewPasswordWrite fields pair by name with _OwnerPasswordString,
        ''' _UserPasswordString and _CertPasswordString, declared further down. Only the string side
        ''' has a property the XmlSerializer writes.
        ''' </summary>
        Private _OwnerPassword As ViewPasswordWrite
        Private _UserPassword As ViewPasswordWrite
        Private _CertPassword As ViewPasswordWrite
        ''' <summary>
        ''' Shared, so a single Font instance is created with the type and is common to every
        ''' Settings object.
        ''' </summary>
        Private Shared _DefaultFont As New Font("", 10.0F, FontStyle.Regular)

        ''' <summary>
        ''' These are the category names used by the grid attributes. Only _ChoiceOfPrinters and
        ''' _Document are referenced through these constants; the other categories are spelled as
        ''' literals in their attributes. The grid groups properties by string equality, so renaming
        ''' one of those constants does not move the properties that use a literal.
        ''' </summary>
        Private Const _ChoiceOfPrinters As String = "Choice of printer"
        Private Const _PrinterDetails As String = "Printer Details"
        Private Const _Document As String = "Document"
        Private Const _Header As String = "Header"
        Private Const _Footer As String = "Footer"
        Private Const _PageNumbers As String = "Page Numbers"
        Private Const _DocumentDate As String = "Document Date"

        ''' <summary>
        ''' _DocumentSecurityLevel holds a PdfSharp PdfDocumentSecurityLevel value. _Disposed has no
        ''' public property of its own.
        ''' </summary>
        Private _UseCompression As Boolean
        Private _EnableZoom As Boolean
        Private _ZoomFactor As Double
        Private _OwnerPasswordString As String
        Private _UserPasswordString As String
        Private _DocumentSecurityLevel As PdfDocumentSecurityLevel
        Private _CertFileName As String
        Private _CertPasswordString As String
        Private _CertContactInfo As String
        Private _CertLocation As String
        Private _CertReason As String
        Private _PermitPrint As Boolean
        Private _PermitModifyDocument As Boolean
        Private _PermitExtractContent As Boolean
        Private _IntelligentShrinking As Boolean
        Private _Disposed As Boolean

#End Region 'Private Fields

#Region " Choice of printer category "

        Private _PrinterName As String

        ''' <summary>
        ''' Browsable(False) hides this property from the grid and XmlIgnore keeps it out of the XML
        ''' file, so the choice of printer is never written to the settings file by the
        ''' XmlSerializer. The Category attribute only takes effect if Browsable is switched on.
        ''' </summary>
        <Browsable(False), _
        RefreshProperties(RefreshProperties.All), XmlIgnore()> _
        <Category(Settings._ChoiceOfPrinters)> _
        Public Property PrinterSettings As Printing.PrinterSettings
            Get
                Return Nothing
            End Get
            Set(ByVal value As Printing.PrinterSettings)

            End Set
        End Property

#End Region 'Choice of printer

#Region " Document category "

        ''' <summary>
        ''' This method is Shared and receives the target as e, so defaults are applied to an
        ''' instance passed in rather than to the object the call is made on.
        ''' </summary>
        Public Shared Sub SetDefaults(ByVal e As Settings)

        End Sub

        <DefaultValue(0), Category(_Document), DisplayName("Page orientation"), Description("Portrait or landscape orientation.")> _
        Public Property PageOrientation As PrintDocument.PageOrientation
            Get
                Return Nothing
            End Get
            Set(ByVal value As PrintDocument.PageOrientation)

            End Set
        End Property

        <DisplayName("Intelligent Shrinking"), Category(_Document)> _
        <Description("Enables Intelligent Shrinking for resizing Document Content.")> _
        Public Property IntelligentShrinking As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property


        <Description("Enables Compression on the PDF Document."), Category(_Document), DisplayName("Use Compression")> _
        Public Property UseCompression As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        <Description("Enables or Disables the Zoom Factor for the PDF Document."), Category(_Document), DisplayName("Enable Zoom")> _
        Public Property EnableZoom As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        <Description("The Zoom Factor for the PDF Document."), Category(_Document), DisplayName("Zoom Factor")> _
        Public Property ZoomFactor As Double
            Get
                Return 0
            End Get
            Set(ByVal value As Double)

            End Set
        End Property

        ''' <summary>
        ''' RefreshProperties.All makes the grid re-read every property after Margins changes, so
        ''' any value shown elsewhere in the grid that depends on the margins is redrawn.
        ''' </summary>
        <DisplayName("Margins"), Description("Document Margin measurements."), Category(_Document), RefreshProperties(RefreshProperties.All)> _
        Public Property Margins As MarginSettings
            Get
                Return Nothing
            End Get
            Set(ByVal value As MarginSettings)

            End Set
        End Property

        ''' <summary>
        ''' The grid converts this enum to and from display text through PaperKindSelectionConverter
        ''' instead of the default enum converter.
        ''' </summary>
        <TypeConverter(GetType(PaperKindSelectionConverter)), _
          Category(_Document), DisplayName("Paper size"), Description("Paper size for the selected Document.")> _
        Public Property PaperKind As Drawing.Printing.PaperKind
            Get
                Return Nothing
            End Get
            Set(ByVal value As Drawing.Printing.PaperKind)

            End Set
        End Property

        <Category(_Document), DisplayName("Output resolution"), Description("PDF Output Resolution.")> _
        Public Property OutputDPI As DPIResolution
            Get
                Return Nothing
            End Get
            Set(ByVal value As DPIResolution)

            End Set
        End Property

        <Category(_Document), DisplayName("Image resolution"), Description("PDF Image Resolution.")> _
        Public Property ImageDPI As DPIResolution
            Get
                Return Nothing
            End Get
            Set(ByVal value As DPIResolution)

            End Set
        End Property

        <Category(_Document), DisplayName("Image Quality"), Description("PDF Image Quality.")> _
        Public Property ImageQuality As Integer
            Get
                Return 0
            End Get
            Set(ByVal value As Integer)

            End Set
        End Property

        ''' <summary>
        ''' This property is typed with the DocumentColorMode enum nested in TuesPechkin's
        ''' GlobalSettings, not with a System.Drawing type.
        ''' </summary>
        <Category(_Document), DisplayName("Color Mode"), Description("PDF Color Mode.")> _
        Public Property ColorMode As GlobalSettings.DocumentColorMode
            Get
                Return Nothing
            End Get
            Set(ByVal value As GlobalSettings.DocumentColorMode)

            End Set
        End Property

        ''' <summary>
        ''' GetPaperSize, GetPaperSource and GetPrinterResolution take a System.Drawing.Printing
        ''' kind enum and return the matching printing object. GetPaperKind, GetPaperSourceKind and
        ''' GetPrinterResolutionKind take a kind and return a kind. All six are Private, so they are
        ''' reachable only from inside this class.
        ''' </summary>
        Private Function GetPaperSize(ByVal e As Drawing.Printing.PaperKind) As PaperSize
            Return Nothing
        End Function

        Private Function GetPaperKind(ByVal e As Drawing.Printing.PaperKind) As Drawing.Printing.PaperKind
            Return Nothing
        End Function

        Private Function GetPaperSource(ByVal e As Drawing.Printing.PaperSourceKind) As PaperSource
            Return Nothing
        End Function

        Private Function GetPaperSourceKind(ByVal e As Drawing.Printing.PaperSourceKind) As PaperSourceKind
            Return Nothing
        End Function

        Private Function GetPrinterResolution(ByVal e As Printing.PrinterResolutionKind) As Printing.PrinterResolution
            Return Nothing
        End Function


        Private Function GetPrinterResolutionKind(ByVal e As Drawing.Printing.PrinterResolutionKind) As PrinterResolutionKind
            Return Nothing
        End Function
#End Region 'Document


#Region " Shared Methods "

        ''' <summary>
        ''' This function is Shared, so the data file name can be had without an instance; shared
        ''' members such as Load can use it as well as instance ones.
        ''' </summary>
        Public Shared Function GetLocalDataFileName() As String
            Return Nothing
        End Function

#End Region 'Shared Methods

#Region " Public Methods "

        ''' <summary>
        ''' A deep copy must give the new object its own Margins, PrinterSettings and the three
        ''' ViewPasswordWrite wrappers. Reference members that are shared between copies would let
        ''' an edit to one object show through in the other.
        ''' </summary>
        Public Function DeepCopy() As Settings
            Return Nothing
        End Function

        ''' <summary>
        ''' Tests whether the settings file exists.
        ''' </summary>
        ''' <returns>Returns true if the file exists, false otherwise.</returns>
        Public Function Exists() As Boolean
            Return True
        End Function

        ''' <summary>
        ''' Load settings from disk.
        ''' </summary>
        ''' <returns>The settings.</returns>
        Public Shared Function Load() As Settings
            ' Load is Shared and returns an object rather than filling an existing one, so a
            ' caller replaces its reference with the result.
            Return Nothing
        End Function

        ''' <summary>
        ''' Save settings to disk.
        ''' </summary>
        Public Sub Save()

        End Sub

        ''' <summary>
        ''' Read settings from a specified file.
        ''' </summary>
        ''' <param name="path">Name of the file to read settings from.</param>
        ''' <returns>The settings read.</returns>
        Public Shared Function ReadFile(ByVal path As String) As Settings
            ' ReadFile is the reader for what WriteFile produces. Both depend on the PDFSettings
            ' root name and on which members carry XmlIgnore, so a change to either attribute
            ' affects files already on disk.
            Return Nothing
        End Function

        ''' <summary>
        ''' Writes this setting object to a specified file.
        ''' </summary>
        ''' <param name="path">Name of the file to write the settings to.</param>
        Public Sub WriteFile(ByVal path As String)

        End Sub

#End Region 'Public Methods

#Region " ReadOnly Category "

        ''' <summary>
        ''' Returns true if the printer supports colour printing, False otherwise.
        ''' </summary>
        <DisplayName("Supports colour"), Browsable(False), Category("Printer Details")> _
        Public ReadOnly Property SupportsColour As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Returns true if the printer supports double-sided printing, False otherwise.
        ''' </summary>
        <DisplayName("Double-sided printing"), Browsable(False), Category("Printer Details")> _
        Public ReadOnly Property CanDuplex As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Returns True if the printer is a plotter, False otherwise.
        ''' </summary>
        <Browsable(False), Category("Printer Details")> _
        Public ReadOnly Property IsPlotter As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>
        ''' Like the other Printer Details members, this property is read-only and hidden from the
        ''' grid. The XmlSerializer writes only public properties that have both a getter and a
        ''' setter, so none of these reach the settings file.
        ''' </summary>
        <Browsable(False), Category("Printer Details")> _
        Public ReadOnly Property IsValid As Boolean
            Get
                Return True
            End Get
        End Property

#End Region 'ReadOnly

#Region " Document Security Category "

        <DisplayName("Security Enabled")> _
        <Description("Enables the Document Security Password.")> _
        <Category("Document Security")> _
        Public Property SecurityEnabled() As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' PasswordPropertyText(True) makes the grid show this value masked. XmlIgnore keeps the
        ''' wrapper out of the file, and OwnerPasswordString carries the value there instead.
        ''' RefreshProperties.All makes the grid re-read all properties once this one changes.
        ''' </summary>
        <DisplayName("Owner Password")> _
        <Description("The Document Owner Password.")> _
        <Category("Document Security")> _
        <RefreshProperties(RefreshProperties.All)> _
        <XmlIgnore()> _
        <PasswordPropertyText(True)> _
        Public Property OwnerPassword As ViewPasswordWrite
            Get
                Return Nothing
            End Get
            Set(ByVal value As ViewPasswordWrite)

            End Set
        End Property

        ''' <summary>
        ''' Browsable(False) hides this from the grid, but it is public, read/write and not
        ''' XmlIgnore'd, so the XmlSerializer writes it. This is the member through which the owner
        ''' password reaches the settings file.
        ''' </summary>
        <Browsable(False)> _
        Public Property OwnerPasswordString() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)

            End Set
        End Property

        ''' <summary>
        ''' This follows the same split as OwnerPassword: a masked wrapper in the grid that is
        ''' skipped by XML, with UserPasswordString as its serialized counterpart.
        ''' </summary>
        <DisplayName("User Password")> _
        <XmlIgnore()> _
        <Description("The Document User Password.")> _
        <Category("Document Security")> _
        <RefreshProperties(RefreshProperties.All)> _
        <PasswordPropertyText(True)> _
        Public Property UserPassword As ViewPasswordWrite
            Get
                Return Nothing
            End Get
            Set(ByVal value As ViewPasswordWrite)

            End Set
        End Property

        ''' <summary>
        ''' Hidden from the grid but written by the XmlSerializer, because it is a public read/write
        ''' property without XmlIgnore.
        ''' </summary>
        <Browsable(False)> _
        Public Property UserPasswordString() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)

            End Set
        End Property

        ''' <summary>
        ''' PdfSharp's PdfDocumentSecurityLevel enum selects no encryption or 40-bit or 128-bit
        ''' encryption for the saved PDF.
        ''' </summary>
        <DisplayName("Security Level")> _
        <Description("The Document Security Level.")> _
        <Category("Document Security")> _
        Public Property DocumentSecurityLevel As PdfDocumentSecurityLevel
            Get
                Return Nothing
            End Get
            Set(ByVal value As PdfDocumentSecurityLevel)

            End Set
        End Property

        ''' <summary>
        ''' ContentFilenameEditor supplies the grid's file picker. The FileDialogFilter string uses
        ''' the standard dialog format of alternating description and pattern, separated by the bar.
        ''' Its six segments split into three choices: PFX files (*.pfx), CRT files (*.crt) and All
        ''' files (*.*).
        ''' </summary>
        <DisplayName("Certificate File")> _
        <Description("The Document Certificate File.")> _
        <Category("Document Security")> _
        <Editor(GetType(ContentFilenameEditor), GetType(UITypeEditor))> _
        <FileDialogFilter("PFX files (*.pfx)|*.pfx|CRT files (*.crt)|*.crt|All files (*.*)|*.*")> _
        Public Property CertFileName() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)

            End Set
        End Property

        ''' <summary>
        ''' The certificate password follows the same pattern as the owner and user passwords. It is
        ''' masked in the grid and skipped by XML, and CertPasswordString is the serialized form.
        ''' </summary>
        <DisplayName("Certificate Password")> _
        <Description("The Document Certificate Password.")> _
        <Category("Document Security")> _
        <XmlIgnore()> _
        <RefreshProperties(RefreshProperties.All)> _
        <PasswordPropertyText(True)> _
        Public Property CertPassword As ViewPasswordWrite
            Get
                Return Nothing
            End Get
            Set(ByVal value As ViewPasswordWrite)

            End Set
        End Property

        ''' <summary>
        ''' This is the serialized counterpart of CertPassword. It is hidden from the grid but not
        ''' from the XmlSerializer.
        ''' </summary>
        <Browsable(False)> _
        Public Property CertPasswordString() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)

            End Set
        End Property

        ''' <summary>
        ''' In the grid, this value is edited through MultiLineTextEditor, the same editor attached
        ''' to CertLocation, CertReason, HeaderText and FooterText.
        ''' </summary>
        <DisplayName("Certificate Contact Info")> _
        <Description("The Document Certificate Contact Info.")> _
        <Category("Document Security")> _
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property CertContactInfo() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)

            End Set
        End Property

        <DisplayName("Certificate Location")> _
          <Description("The Document Certificate Location.")> _
          <Category("Document Security")> _
          <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
          Public Property CertLocation() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)

            End Set
        End Property

        <DisplayName("Certificate Reason")> _
        <Description("The Document Certificate Reason.")> _
        <Category("Document Security")> _
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property CertReason() As String
            Get
                Return Nothing
            End Get
            Set(ByVal Value As String)

            End Set
        End Property

        ''' <summary>
        ''' The three Permit properties share their names with PdfSharp's PdfSecuritySettings
        ''' permission flags. PDF permissions only apply to a document that is encrypted with a
        ''' password.
        ''' </summary>
        <DisplayName("Permit Print")> _
        <Description("The Document Print Permission.")> _
        <Category("Document Security")> _
        Public Property PermitPrint() As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)

            End Set
        End Property

        <DisplayName("Permit Modify")> _
        <Description("The Document Modify Permission.")> _
        <Category("Document Security")> _
        Public Property PermitModifyDocument() As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)

            End Set
        End Property

        <DisplayName("Permit Extract")> _
         <Description("The Document Extract Permission.")> _
         <Category("Document Security")> _
        Public Property PermitExtractContent() As Boolean
            Get
                Return True
            End Get
            Set(ByVal Value As Boolean)

            End Set
        End Property

        ''' <summary>
        ''' HasSecurity is declared as a method rather than a property, so the PropertyGrid, which
        ''' lists only properties, does not show it among the Document Security entries.
        ''' </summary>
        Public Function HasSecurity() As Boolean
            Return True
        End Function

#End Region 'Security

#Region " Header Category "

        ''' <summary>
        ''' The Header category mirrors the Footer category member for member: enabled flag, text,
        ''' font name and size, alignment, separator line and spacing.
        ''' </summary>
        <DisplayName("Header Enabled")> _
        <Description("Enables the Document Header.")> _
        <Category("Header")> _
        Public Property HeaderEnabled As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        <DisplayName("Header Text")> _
        <Description("Text for the Document Header.")> _
        <Category("Header")> _
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property HeaderText As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' The FontList type converter supplies the font names the grid offers for this string.
        ''' RefreshProperties.All makes the grid re-read all properties after a font is picked.
        ''' </summary>
        <DisplayName("Header Font Name")> _
        <Description("Font for the Document Header.")> _
        <Category("Header")> _
        <TypeConverter(GetType(FontList))> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property HeaderFontName As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' The font size is a Double, so the grid accepts fractional point sizes.
        ''' </summary>
        <DisplayName("Header Font Size")> _
        <Description("Font Size for the Document Header.")> _
        <Category("Header")> _
        Public Property HeaderFontSize As Double
            Get
                Return 0
            End Get
            Set(ByVal value As Double)

            End Set
        End Property

        <DisplayName("Header Alignment")> _
        <Description("Alignment of the Header Text.")> _
        <Category("Header")> _
        Public Property HeaderAlignment As TextAlignment
            Get
                Return Nothing
            End Get
            Set(ByVal value As TextAlignment)

            End Set
        End Property

        <DisplayName("Header Line")> _
        <Description("Line Seperator for the Section Header.")> _
        <Category("Header")> _
        Public Property HeaderLine As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        <DisplayName("Header Spacing")> _
        <Description("The Header Content Spacing.")> _
        <Category("Header")> _
        Public Property HeaderSpacing As Double
            Get
                Return 0
            End Get
            Set(ByVal value As Double)

            End Set
        End Property
#End Region 'Header

#Region " Page Number Category "

        ''' <summary>
        ''' The placement and alignment of the page number use the same TextPlacement and
        ''' TextAlignment enums as the print date, so both are positioned by the same pair of
        ''' settings.
        ''' </summary>
        <DisplayName("Number Placing")> _
        <Description("Placement of the page number.")> _
        <Category("Page Numbers")> _
        Public Property PageNumberPlacement As TextPlacement
            Get
                Return Nothing
            End Get
            Set(ByVal value As TextPlacement)

            End Set
        End Property

        <DisplayName("Number Alignment")> _
        <Description("Alignment of the page number.")> _
        <Category("Page Numbers")> _
        Public Property PageNumberAlignment As TextAlignment
            Get
                Return Nothing
            End Get
            Set(ByVal value As TextAlignment)

            End Set
        End Property

        ''' <summary>
        ''' The value is a plain String, with PDFPageNumberFormatsList as the type converter the
        ''' grid uses for it.
        ''' </summary>
        <DisplayName("Number Format")> _
        <Description("Format of the page number.")> _
        <Category("Page Numbers")> _
        <TypeConverter(GetType(PDFPageNumberFormatsList))> _
        Public Property PageNumberFormat As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

#End Region 'Page Numbers

#Region " Print Date Category "

        ''' <summary>
        ''' This property uses the Visual Basic DateFormat enum, whose members are GeneralDate,
        ''' LongDate, ShortDate, LongTime and ShortTime, the same values taken by the VB
        ''' FormatDateTime function.
        ''' </summary>
        <DisplayName("Date Format")> _
        <Description("Format of the print date.")> _
        <Category("Document Date")> _
        Public Property DateFormat As Microsoft.VisualBasic.DateFormat
            Get
                Return Nothing
            End Get
            Set(ByVal value As Microsoft.VisualBasic.DateFormat)

            End Set
        End Property

        ''' <summary>
        ''' The print date is placed with TextPlacement, like the page number, so the same placement
        ''' choices apply to both.
        ''' </summary>
        <DisplayName("Date Placing")> _
        <Description("Placement of the print date.")> _
        <Category("Document Date")> _
        Public Property DatePlacement As TextPlacement
            Get
                Return Nothing
            End Get
            Set(ByVal value As TextPlacement)

            End Set
        End Property

        <DisplayName("Date Alignment")> _
        <Description("Alignment of the print date.")> _
        <Category("Document Date")> _
        Public Property DateAlignment As TextAlignment
            Get
                Return Nothing
            End Get
            Set(ByVal value As TextAlignment)

            End Set
        End Property

        ''' <summary>
        ''' Formats the DateTime object.
        ''' </summary>
        Public Function FormatDateTime(ByVal e As DateTime) As String
            ' This method shares its name with the Visual Basic FormatDateTime function. Inside
            ' this class, the unqualified name resolves to this member, so the library function
            ' must be called as Strings.FormatDateTime.
            Return Nothing
        End Function

#End Region 'Document Date

#Region " Footer Category "

        ''' <summary>
        ''' FooterEnabled has the same shape as HeaderEnabled, one Boolean per section, so header
        ''' and footer are switched independently.
        ''' </summary>
        <DisplayName("Footer Enabled")> _
        <Description("Enables the Document Footer.")> _
        <Category("Footer")> _
        Public Property FooterEnabled As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        <DisplayName("Footer Text")> _
        <Description("Text for the Document Footer.")> _
        <Category("Footer")> _
        <Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
        Public Property FooterText As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        ''' <summary>
        ''' Like HeaderFontName, this uses the FontList converter and refreshes the whole grid when
        ''' the font changes.
        ''' </summary>
        <DisplayName("Footer Font Name")> _
        <Description("Font Name for the Document Footer.")> _
        <Category("Footer")> _
        <TypeConverter(GetType(FontList))> _
        <RefreshProperties(RefreshProperties.All)> _
        Public Property FooterFontName As String
            Get
                Return Nothing
            End Get
            Set(ByVal value As String)

            End Set
        End Property

        <DisplayName("Footer Font Size")> _
        <Description("Font Size for the Document Footer.")> _
        <Category("Footer")> _
        Public Property FooterFontSize As Double
            Get
                Return 0
            End Get
            Set(ByVal value As Double)

            End Set
        End Property

        <DisplayName("Footer Alignment")> _
        <Description("Alignment of the Footer Text.")> _
        <Category("Footer")> _
        Public Property FooterAlignment As TextAlignment
            Get
                Return Nothing
            End Get
            Set(ByVal value As TextAlignment)

            End Set
        End Property

        ''' <summary>
        ''' The separator line flag is independent of FooterEnabled at the type level; both are
        ''' plain Booleans with no link between them here.
        ''' </summary>
        <DisplayName("Footer Line")> _
        <Description("Line Seperator for the Section Footer.")> _
        <Category("Footer")> _
        Public Property FooterLine As Boolean
            Get
                Return True
            End Get
            Set(ByVal value As Boolean)

            End Set
        End Property

        <DisplayName("Footer Spacing")> _
        <Description("The Footer Content Spacing.")> _
        <Category("Footer")> _
        Public Property FooterSpacing As Double
            Get
                Return 0
            End Get
            Set(ByVal value As Double)

            End Set
        End Property
#End Region 'Footer

#Region " Descriptions "

        ''' <summary>
        ''' GetDescription is Private and Shared, takes an Integer and returns a String, so it can
        ''' be called without an instance from anywhere in this class.
        ''' </summary>
        Private Shared Function GetDescription(ByVal e As Integer) As String
            Return Nothing
        End Function

#End Region ' Descriptions

#Region "  IDisposable Support "

        ''' <summary>
        ''' Diposes of the Class, implements IDisposable.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose

        End Sub

        ''' <summary>
        ''' Implements IDisposable.Dispose().
        ''' </summary>
        ''' <param name="disposing"></param>
        Protected Sub Dispose(ByVal disposing As Boolean)

        End Sub

#End Region 'IDisposable Support


    End Class

End Namespace
