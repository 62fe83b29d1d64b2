Imports System.IO
Imports System.Drawing.Design
Imports MIROVAN.ContentConvertor.PrintDocument
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports System.Xml.Serialization
Imports System.Runtime.InteropServices
Imports PdfSharp.Pdf.Security

Namespace PDFDocument
''' <summary>
''' Marks the class for binary serialization; XML saving relies instead on the XmlType and XmlRoot
''' names below.
''' </summary>
<Serializable()>
<LicenseProvider(GetType(Global.Licensing.ComponentLicenseProvider))>
<XmlType("PDFSettings")>
<XmlRoot("PDFSettings")>
Public NotInheritable Class Settings
    Implements IDisposable

#Region "Declarations"
    Private _printer As String
    ''' <summary>
    ''' Not written to XML because its property is XmlIgnore, so after Load or DeepCopy it holds the
    ''' fresh PrinterSettings the constructor made rather than any printer chosen earlier.
    ''' </summary>
    Private _printerSettings As PrinterSettings
    ''' <summary>
    ''' Output and image resolutions are stored separately, and the constructor and SetDefaults both
    ''' start them at Medium_300_Dpi.
    ''' </summary>
    Private _outputDPI As DPIResolution
    Private _imageDPI As DPIResolution
    ''' <summary>
    ''' Reached only through ImageQuality, which stores any Integer without a range check;
    ''' SetDefaults starts it at 94, while a plain New leaves it at 0.
    ''' </summary>
    Private _imageQuality As Integer
    ''' <summary>
    ''' A plain New leaves this at the TuesPechkin enum's zero value until SetDefaults picks Color.
    ''' </summary>
    Private _colorMode As TuesPechkin.GlobalSettings.DocumentColorMode
    ''' <summary>
    ''' PaperKind's zero member is Custom, so a plain New leaves Custom here and only SetDefaults
    ''' switches it to A4.
    ''' </summary>
    Private _paperKind As PaperKind
    Private _paperSourceKind As PaperSourceKind
    Private _pageOrientation As PageOrientation
    ''' <summary>
    ''' Never Nothing after construction, because the constructor assigns an empty MarginSettings;
    ''' SetDefaults replaces it with one built from four 10s.
    ''' </summary>
    Private _marginSettings As MarginSettings
    Private _intelligentShrinking As Boolean
    Private _compression As Boolean

    ''' <summary>
    ''' SetDefaults fills the header font name and size from the shared _textFont, and gives the
    ''' rest empty text, Left alignment, no line and 0 spacing.
    ''' </summary>
    Private _headerString As String
    Private _headerAlign As TextAlignment
    Private _headerFontName As String
    Private _headerFontSize As Double
    Private _headerLine As Boolean
    Private _headerSpacing As Double

    ''' <summary>
    ''' The footer fields mirror the header fields one for one, and SetDefaults gives them the same
    ''' values.
    ''' </summary>
    Private _footerString As String
    Private _footerAlign As TextAlignment
    Private _footerFontName As String
    Private _footerFontSize As Double
    Private _footerLine As Boolean
    Private _footerSpacing As Double

    ''' <summary>
    ''' Placement and alignment reach Footer and Left only through SetDefaults; a plain New leaves
    ''' each at its enum's zero value.
    ''' </summary>
    Private _documentDatePlacement As TextPlacement
    Private _documentDateAlignment As TextAlignment
    Private _documentDateText As String
    Private _documentDateFormat As Microsoft.VisualBasic.DateFormat

    ''' <summary>
    ''' SetDefaults puts the page number in the footer aligned Right and the date in the footer
    ''' aligned Left, so by default they sit at opposite sides of the footer.
    ''' </summary>
    Private _pageNumberPlacement As TextPlacement
    Private _pageNumberAlignment As TextAlignment
    Private _pageNumberEnabled As Boolean
    Private _pageNumberFormat As String

    ''' <summary>
    ''' Each password is held as a ViewPasswordWrite wrapper, and the matching String property
    ''' builds a new wrapper on every set, so changing the string always replaces the object rather
    ''' than changing it.
    ''' </summary>
    Private _securityOwnerPwd As ViewPasswordWrite
    Private _securityUserPwd As ViewPasswordWrite
    Private _certPwd As ViewPasswordWrite

    ''' <summary>
    ''' Created once and shared by every Settings instance, so it must not be disposed by any single
    ''' instance.
    ''' </summary>
    Private Shared _textFont As System.Drawing.Font = New Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)

    ''' <summary>
    ''' The property grid groups properties by these exact strings, so two properties land in the
    ''' same group only when their category text matches character for character.
    ''' </summary>
    Private Const CategoryPrinterChoice As String = "Choice of printer"
    ''' <summary>
    ''' Both printer categories label only properties marked Browsable(False), so neither group
    ''' shows in the grid while those attributes stay.
    ''' </summary>
    Private Const CategoryPrinterDetails As String = "Printer Details"
    Private Const CategoryDocumentSegment As String = "Document"
    Private Const CategoryHeaderSegment As String = "Header"
    Private Const CategoryFooterSegment As String = "Footer"
    ''' <summary>
    ''' Page Numbers and Document Date get their own grid groups even though SetDefaults places both
    ''' in the footer.
    ''' </summary>
    Private Const CategoryPageNumberSegment As String = "Page Numbers"
    Private Const CategoryDocumentDateSegment As String = "Document Date"

    ''' <summary>
    ''' The header and footer switches are separate from their text, so a header that has text stays
    ''' off until HeaderEnabled is set; SetDefaults turns both off.
    ''' </summary>
    Private _headerEnabled As Boolean
    Private _footerEnabled As Boolean
    ''' <summary>
    ''' Backs ZoomFactor. SetDefaults gives 1 while a plain New leaves 0, and the value is kept even
    ''' while _zoomEnabled is False.
    ''' </summary>
    Private _zoom As Double
    Private _zoomFactor As String
    Private _settingsFileName As String

    'Document Security
    Private _documentSecurityLevel As PdfDocumentSecurityLevel
    ''' <summary>
    ''' The certificate path and its descriptive texts are plain strings saved as entered; nothing
    ''' here checks them against the file system.
    ''' </summary>
    Private _certFileName As String
    Private _certContactInfo As String
    Private _certLocation As String
    Private _certReason As String
    Private _certName As String
    ''' <summary>
    ''' Backs EnableZoom and is stored apart from the factor in _zoom.
    ''' </summary>
    Private _zoomEnabled As Boolean
    ''' <summary>
    ''' The security switch and the level are separate fields, so SecurityEnabled can be True while
    ''' the level stays None; SetDefaults sets False and None together.
    ''' </summary>
    Private _securityEnabled As Boolean
    ''' <summary>
    ''' The three permissions are True after SetDefaults but False after a plain New, because the
    ''' constructor does not set them.
    ''' </summary>
    Private _permitPrint As Boolean
    Private _permitModifyDocument As Boolean
    Private _permitExtractContent As Boolean

#End Region

    ''' <summary>
    ''' XmlSerializer needs this public parameterless constructor and runs it before reading
    ''' elements, so whatever is set here stays in place for any element missing from the file.
    ''' </summary>
    Public Sub New()
        'Add initial values to settings
        Me.Margins = New MarginSettings
        ' DPIResolution has no member for 0, so both start at the first recommended resolution
        ' (XmlSerializer refuses to write a value that is no member).
        Me.OutputDPI = DPIResolution.Medium_300_Dpi
        Me.ImageDPI = DPIResolution.Medium_300_Dpi
        ' A new PrinterSettings starts out pointed at the system default printer.
        Me.PrinterSettings = New PrinterSettings

    End Sub

#Region "Printer"

    ''' <summary>
    ''' Hidden from both the grid and XML, so only code sets it; the constructor and SetDefaults
    ''' each install a new PrinterSettings for the system default printer.
    ''' </summary>
    <Browsable(False)>
    <RefreshProperties(RefreshProperties.All)>
    <Category(CategoryPrinterChoice)>
    <XmlIgnore()>
    Public Property PrinterSettings() As PrinterSettings

        Get
            Return _printerSettings
        End Get
        Set(ByVal value As PrinterSettings)
            _printerSettings = value
        End Set
    End Property

    ''' <summary>
    ''' Overwrites most properties of an existing instance in place. It leaves the owner, user and
    ''' certificate passwords, the certificate file and the certificate contact, location and reason
    ''' texts as they were. ReadFile calls it when the file is missing. e must not be Nothing, since
    ''' the first assignment inside With would fail.
    ''' </summary>
    Public Shared Sub SetDefaults(ByVal e As Settings)
        With e
            ' Replacing the object discards any printer selection made on the old one.
            .PrinterSettings = New PrinterSettings
            .PageOrientation = PrintDocument.PageOrientation.Portrait
            .PaperKind = Drawing.Printing.PaperKind.A4
            ' The MarginSettings built from four 10s replaces the empty one the constructor
            ' assigned.
            .Margins = New MarginSettings(10, 10, 10, 10)
            .OutputDPI = DPIResolution.Medium_300_Dpi
            .ImageDPI = DPIResolution.Medium_300_Dpi
            .ImageQuality = 94
            .ColorMode = TuesPechkin.GlobalSettings.DocumentColorMode.Color
            .IntelligentShrinking = True
            .UseCompression = True
            .EnableZoom = False
            ' The factor is set to 1 even though zoom is switched off just above, so turning
            ' EnableZoom on later starts from 1.
            .ZoomFactor = 1

            .HeaderEnabled = False
            .HeaderText = String.Empty
            ' Font name and size come from the shared _textFont (Arial, 10), so header and footer
            ' start with identical fonts; Font.Size is a Single and widens to Double here.
            .HeaderFontName = _textFont.Name
            .HeaderFontSize = _textFont.Size
            .HeaderAlignment = TextAlignment.Left
            .HeaderLine = False
            .HeaderSpacing = 0

            .FooterEnabled = False
            .FooterText = String.Empty
            .FooterFontName = _textFont.Name
            .FooterFontSize = _textFont.Size
            .FooterAlignment = TextAlignment.Left
            .FooterLine = False
            .FooterSpacing = 0

            .PageNumberPlacement = TextPlacement.Footer
            .PageNumberAlignment = TextAlignment.Right
            ' Takes the first entry of the shared format list, so this line needs that list to
            ' hold at least one entry.
            .PageNumberFormat = PDFPageNumberFormatsList.PageNumberFormatsList(0)

            .DateFormat = Microsoft.VisualBasic.DateFormat.GeneralDate
            .DatePlacement = TextPlacement.Footer
            .DateAlignment = TextAlignment.Left

            ' Security starts off with no encryption level, yet all three permissions are granted,
            ' so switching SecurityEnabled on by itself still allows print, modify and extract.
            .SecurityEnabled = False
            .DocumentSecurityLevel = PdfDocumentSecurityLevel.None
            .PermitPrint = True
            .PermitModifyDocument = True
            .PermitExtractContent = True
        End With
    End Sub

#End Region

#Region "Page Settings"

    ''' <summary>
    ''' XmlSerializer leaves out the element when the value equals this default, and the grid shows
    ''' it in regular rather than bold type.
    ''' </summary>
    <Description("Portrait or landscape orientation.")> _
    <DisplayName("Page orientation")> _
    <Category(CategoryDocumentSegment)> _
    <DefaultValue(PageOrientation.Portrait)> _
    Public Property PageOrientation As PrintDocument.PageOrientation
        Get
            ' An omitted element leaves this field at what the constructor left, the enum's zero
            ' value, so Portrait survives a save and reload only if Portrait is that zero member.
            Return _pageOrientation
        End Get

        Set(ByVal value As PrintDocument.PageOrientation)
            _pageOrientation = value
        End Set
    End Property

    <Description("Enables Intelligent Shrinking for resizing Document Content.")> _
    <DisplayName("Intelligent Shrinking")> _
    <Category(CategoryDocumentSegment)> _
    Public Property IntelligentShrinking As Boolean
        Get
            ' With no DefaultValue attribute, this flag is always written to XML, unlike
            ' PageOrientation.
            Return _intelligentShrinking
        End Get

        Set(ByVal value As Boolean)
            _intelligentShrinking = value
        End Set
    End Property

    <Description("Enables Compression on the PDF Document.")> _
    <DisplayName("Use Compression")> _
    <Category(CategoryDocumentSegment)> _
    Public Property UseCompression As Boolean
        Get
            ' The field is named _compression, but only the property name UseCompression appears
            ' as the XML element.
            Return _compression
        End Get

        Set(ByVal value As Boolean)
            _compression = value
        End Set
    End Property

    <Description("Enables or Disables the Zoom Factor for the PDF Document.")>
    <DisplayName("Enable Zoom")>
    <Category(CategoryDocumentSegment)>
    Public Property EnableZoom As Boolean
        Get
            Return _zoomEnabled
        End Get

        Set(ByVal value As Boolean)
            _zoomEnabled = value
        End Set
    End Property

    <Description("The Zoom Factor for the PDF Document.")>
    <DisplayName("Zoom Factor")>
    <Category(CategoryDocumentSegment)>
    Public Property ZoomFactor As Double
        Get
            ' Any Double is stored, including 0 and negative values, and nothing here ties it to
            ' EnableZoom.
            Return _zoom
        End Get

        Set(ByVal value As Double)
            _zoom = value
        End Set
    End Property

    ''' <summary>
    ''' RefreshProperties.All makes the grid re-read every property after the margins change.
    ''' </summary>
    <Description("Document Margin measurements.")> _
    <DisplayName("Margins")> _
    <Category(CategoryDocumentSegment)> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property Margins As MarginSettings
        Get
            ' Becomes Nothing only if Nothing is assigned here, since the constructor and
            ' SetDefaults both supply an instance.
            Return _marginSettings
        End Get

        Set(ByVal value As MarginSettings)
            _marginSettings = value
        End Set
    End Property

    ''' <summary>
    ''' The grid edits this value through PaperKindSelectionConverter rather than the plain enum
    ''' list.
    ''' </summary>
    <Description("Paper size for the selected Document.")> _
    <DisplayName("Paper size")> _
    <Category(CategoryDocumentSegment)> _
    <TypeConverter(GetType(PaperKindSelectionConverter))> _
    Public Property PaperKind As PaperKind
        Get
            ' The converter only shapes the grid's list; the setter accepts any PaperKind,
            ' including Custom, which a plain New leaves in place.
            Return _paperKind
        End Get

        Set(ByVal value As PaperKind)
            _paperKind = value
        End Set
    End Property

    <Description("PDF Output Resolution.")> _
    <DisplayName("Output resolution")> _
    <Category(CategoryDocumentSegment)> _
    Public Property OutputDPI As DPIResolution
        Get
            Return _outputDPI
        End Get

        Set(ByVal value As DPIResolution)
            _outputDPI = value
        End Set
    End Property

    <Description("PDF Image Resolution.")> _
    <DisplayName("Image resolution")> _
    <Category(CategoryDocumentSegment)> _
    Public Property ImageDPI As DPIResolution
        Get
            ' ImageDPI is independent of OutputDPI, and changing one never changes the other.
            Return _imageDPI
        End Get

        Set(ByVal value As DPIResolution)
            _imageDPI = value
        End Set
    End Property

    <Description("PDF Image Quality.")> _
    <DisplayName("Image Quality")> _
    <Category(CategoryDocumentSegment)> _
    Public Property ImageQuality As Integer
        Get
            Return _imageQuality
        End Get

        Set(ByVal value As Integer)
            _imageQuality = value
        End Set
    End Property

    <Description("PDF Color Mode.")> _
    <DisplayName("Color Mode")> _
    <Category(CategoryDocumentSegment)> _
    Public Property ColorMode As TuesPechkin.GlobalSettings.DocumentColorMode
        Get
            Return _colorMode
        End Get

        Set(ByVal value As TuesPechkin.GlobalSettings.DocumentColorMode)
            _colorMode = value
            End Set
    End Property

    Private Function GetPaperSize(ByVal e As PaperKind) As PaperSize
        Return Nothing
    End Function

    Private Function GetPaperKind(ByVal e As PaperKind) As PaperKind
        Return Nothing
    End Function

    Private Function GetPaperSource(ByVal e As PaperSourceKind) As PaperSource
        Return Nothing
    End Function

    Private Function GetPaperSourceKind(ByVal e As PaperSourceKind) As PaperSourceKind
        Return Nothing
    End Function

    Private Function GetPrinterResolution(ByVal e As PrinterResolutionKind) As PrinterResolution
        Return Nothing
    End Function

    Private Function GetPrinterResolutionKind(ByVal e As PrinterResolutionKind) As PrinterResolutionKind
        Return Nothing
    End Function

#End Region

#Region "Save to User Settings (as XML)"

    ''' <summary>
    ''' Load, Save and Exists all use this path, so each user has one settings file: the
    ''' LocalApplicationData folder joined with MIROVAN, ContentConvertor and PDFSettings.xml, for
    ''' example &lt;LocalAppData&gt;\MIROVAN\ContentConvertor\PDFSettings.xml.
    ''' </summary>
    Shared Function GetLocalDataFileName() As String
        Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "MIROVAN", "ContentConvertor", "PDFSettings.xml")
    End Function

    ''' <summary>
    ''' Members that are XmlIgnore or read-only do not make the round trip. The copy therefore gets
    ''' a fresh default PrinterSettings from its own constructor, and the three passwords arrive
    ''' through their String properties as new wrappers.
    ''' </summary>
    Public Function DeepCopy() As Settings
        ' A copy through the XML the settings are written as, so it holds what the file keeps.
        Dim serializer As New XmlSerializer(GetType(Settings))
        ' Serializes into an in-memory string and then parses that string back, so no file is
        ' touched.
        Using writer As New StringWriter
            serializer.Serialize(writer, Me)
            Using reader As New StringReader(writer.ToString())
                ' The Return runs before both Using blocks end, so the reader and writer are
                ' disposed only after the copy is built.
                Return DirectCast(serializer.Deserialize(reader), Settings)
            End Using
        End Using
    End Function

    ''' <summary>
    ''' Reads no instance state and only checks the shared per-user path, so every instance gives
    ''' the same answer.
    ''' </summary>
    Public Function Exists() As Boolean

        Return File.Exists(GetLocalDataFileName())
    End Function

    Public Shared Function Load() As Settings
        ' A missing file yields default settings through ReadFile rather than an error.
        Return ReadFile(GetLocalDataFileName())
    End Function

    Public Sub Save()
        ' WriteFile creates the MIROVAN\ContentConvertor folders when needed, so Save also works
        ' when no settings folder exists yet.
        Me.WriteFile(GetLocalDataFileName())
    End Sub

    ''' <summary>
    ''' A missing file gives new settings with their defaults.
    ''' </summary>
    Public Shared Function ReadFile(ByVal e As String) As Settings
        ' File.Exists also returns False for Nothing, an empty or malformed path, or a file that
        ' cannot be accessed, so those cases also give defaults instead of throwing.
        If Not File.Exists(e) Then
            Dim result As New Settings
            SetDefaults(result)
            Return result
        End If
        ' Elements absent from an existing file keep the constructor's values, not the SetDefaults
        ' values, so a file without a PermitPrint element reads back as False. A malformed file
        ' makes Deserialize throw InvalidOperationException, which reaches the caller.
        Using stream As New FileStream(e, FileMode.Open, FileAccess.Read)
            Return DirectCast(New XmlSerializer(GetType(Settings)).Deserialize(stream), Settings)
        End Using
    End Function

    Public Sub WriteFile(ByVal e As String)
        ' GetFullPath runs first because GetDirectoryName of a bare name such as PDFSettings.xml
        ' returns an empty string, which CreateDirectory rejects; resolving against the current
        ' directory yields a real folder. CreateDirectory does nothing when the folder already
        ' exists.
        Directory.CreateDirectory(Path.GetDirectoryName(Path.GetFullPath(e)))
        ' FileMode.Create truncates an existing file before writing, so the old settings are
        ' replaced, not merged.
        Using stream As New FileStream(e, FileMode.Create, FileAccess.Write)
            Call New XmlSerializer(GetType(Settings)).Serialize(stream, Me)
        End Using
    End Sub

#Region "Printer Information Properties"

    ''' <summary>
    ''' XmlSerializer writes only read/write public properties, so this and the other read-only
    ''' printer details here are never saved to the settings file.
    ''' </summary>
    <Browsable(False)>
    <DisplayName("Supports colour")> _
    <Category(CategoryPrinterDetails)> _
    Public ReadOnly Property SupportsColour As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False)>
    <DisplayName("Double-sided printing")> _
    <Category(CategoryPrinterDetails)> _
    Public ReadOnly Property CanDuplex As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False)>
    <Category(CategoryPrinterDetails)> _
    Public ReadOnly Property IsPlotter As Boolean
        Get
            Return True
        End Get
    End Property

    <Browsable(False)>
    <Category(CategoryPrinterDetails)> _
    Public ReadOnly Property IsValid As Boolean
        Get
            Return True
        End Get
    End Property

#End Region

#Region "Document Security"

    ''' <summary>
    ''' Every Document Security property uses this literal rather than a constant, so the group
    ''' holds together only while all the copies match.
    ''' </summary>
    <Description("Enables the Document Security Password.")>
    <DisplayName("Security Enabled")>
    <Category("Document Security")>
    Public Property SecurityEnabled As Boolean
        Get
            Return _securityEnabled
        End Get
        Set(ByVal value As Boolean)
            _securityEnabled = value
        End Set
    End Property

    ''' <summary>
    ''' PasswordPropertyText masks the value in the grid, and RefreshProperties.All makes the grid
    ''' re-read every property after an edit.
    ''' </summary>
    <Description("The Document Owner Password.")>
    <DisplayName("Owner Password")>
    <Category("Document Security")>
    <RefreshProperties(RefreshProperties.All)>
    <PasswordPropertyText(True)>
    <XmlIgnore()>
    Public Property OwnerPassword As ViewPasswordWrite
        Get
            ' Nothing after a plain New, since neither the constructor nor SetDefaults assigns a
            ' password.
            Return _securityOwnerPwd
        End Get
        Set(ByVal value As ViewPasswordWrite)
            _securityOwnerPwd = value
        End Set
    End Property

    ''' <summary>
    ''' OwnerPassword is excluded from XML, so this hidden string property is the only place the
    ''' owner password reaches the saved settings file; keep the two in step when changing either.
    ''' </summary>
    <Browsable(False)>
    Public Property OwnerPasswordString As String
        Get
            ' A Nothing wrapper gives Nothing, and XmlSerializer leaves a Nothing string out of
            ' the file, so on reading the setter is never called and the field stays Nothing.
            Return If(_securityOwnerPwd Is Nothing, Nothing, _securityOwnerPwd.Password)
        End Get
        Set(ByVal value As String)
            ' Builds a wrapper for every value that arrives, even an empty string, so once a file
            ' supplies this element the field is never Nothing.
            _securityOwnerPwd = New ViewPasswordWrite(value)

        End Set
    End Property

    <Description("The Document User Password.")>
    <DisplayName("User Password")>
    <Category("Document Security")>
    <RefreshProperties(RefreshProperties.All)>
    <PasswordPropertyText(True)>
    <XmlIgnore()>
    Public Property UserPassword As ViewPasswordWrite
        Get
            Return _securityUserPwd
        End Get
        Set(ByVal value As ViewPasswordWrite)
            _securityUserPwd = value
        End Set
    End Property

    ''' <summary>
    ''' UserPassword is excluded from XML, so this hidden string property carries the user password
    ''' into the saved settings file.
    ''' </summary>
    <Browsable(False)>
    Public Property UserPasswordString As String
        Get
            ' Same pattern as OwnerPasswordString: a Nothing wrapper is not written, and each
            ' value read back becomes a new wrapper.
            Return If(_securityUserPwd Is Nothing, Nothing, _securityUserPwd.Password)
        End Get
        Set(ByVal value As String)
            _securityUserPwd = New ViewPasswordWrite(value)

        End Set
    End Property

    ''' <summary>
    ''' Takes the PdfSharp levels None, Encrypted40Bit or Encrypted128Bit.
    ''' </summary>
    <Description("The Document Security Level.")>
    <DisplayName("Security Level")>
    <Category("Document Security")>
    Public Property DocumentSecurityLevel As PdfDocumentSecurityLevel
        Get
            ' Stored apart from SecurityEnabled; nothing here ties a level to the enabled switch
            ' or to the passwords.
            Return _documentSecurityLevel
        End Get
        Set(ByVal value As PdfDocumentSecurityLevel)
            _documentSecurityLevel = value
        End Set
    End Property

    <Description("The Document Certificate File.")>
    <DisplayName("Certificate File")>
    <Category("Document Security")>
    <FileDialogFilterAttribute("PFX files (*.pfx)|*.pfx|CRT files (*.crt)|*.crt|All files (*.*)|*.*")>
    <EditorAttribute(GetType(ContentFilenameEditor), GetType(UITypeEditor))>
    Public Property CertFileName As String
        Get
            ' The editor opens a file dialog using the filter above, whose entries pair a label
            ' with a pattern, and the chosen path is stored as is.
            Return _certFileName
        End Get
        Set(ByVal value As String)
            _certFileName = value
        End Set
    End Property

    <Description("The Document Certificate Password.")>
    <DisplayName("Certificate Password")>
    <Category("Document Security")>
    <RefreshProperties(RefreshProperties.All)>
    <PasswordPropertyText(True)>
    <XmlIgnore()>
    Public Property CertPassword As ViewPasswordWrite
        Get
            ' Like the other passwords, this is Nothing until set, and XML carries it only through
            ' CertPasswordString.
            Return _certPwd
        End Get
        Set(ByVal value As ViewPasswordWrite)
            _certPwd = value
        End Set
    End Property

    ''' <summary>
    ''' CertPassword is excluded from XML, so this hidden string property carries the certificate
    ''' password into the saved settings file.
    ''' </summary>
    <Browsable(False)>
    Public Property CertPasswordString As String
        Get
            Return If(_certPwd Is Nothing, Nothing, _certPwd.Password)
        End Get
        Set(ByVal value As String)
            _certPwd = New ViewPasswordWrite(value)

        End Set
    End Property

    ''' <summary>
    ''' Pairing the editor with UITypeEditor makes the grid open MultiLineTextEditor in place of the
    ''' single-line text box.
    ''' </summary>
    <Description("The Document Certificate Contact Info.")>
    <DisplayName("Certificate Contact Info")>
    <Category("Document Security")>
    <EditorAttribute(GetType(MultiLineTextEditor), GetType(UITypeEditor))>
    Public Property CertContactInfo As String
        Get
            ' The certificate texts accept line breaks through the multi-line editor and are saved
            ' as plain strings; SetDefaults leaves all three untouched.
            Return _certContactInfo
        End Get
        Set(ByVal value As String)
            _certContactInfo = value
        End Set
    End Property

    <Description("The Document Certificate Location.")>
    <DisplayName("Certificate Location")>
    <Category("Document Security")>
    <EditorAttribute(GetType(MultiLineTextEditor), GetType(UITypeEditor))>
    Public Property CertLocation As String
        Get
            Return _certLocation
        End Get
        Set(ByVal value As String)
            _certLocation = value
        End Set
    End Property

    <Description("The Document Certificate Reason.")>
    <DisplayName("Certificate Reason")>
    <Category("Document Security")>
    <EditorAttribute(GetType(MultiLineTextEditor), GetType(UITypeEditor))>
    Public Property CertReason As String
        Get
            Return _certReason
        End Get
        Set(ByVal value As String)
            _certReason = value
        End Set
    End Property

    <Description("The Document Print Permission.")>
    <DisplayName("Permit Print")>
    <Category("Document Security")>
    Public Property PermitPrint As Boolean
        Get
            ' True after SetDefaults, but False after a plain New or after reading a file without
            ' this element.
            Return _permitPrint
        End Get
        Set(ByVal value As Boolean)
            _permitPrint = value
        End Set
    End Property

    <Description("The Document Modify Permission.")>
    <DisplayName("Permit Modify")>
    <Category("Document Security")>
    Public Property PermitModifyDocument As Boolean
        Get
            Return _permitModifyDocument
        End Get
        Set(ByVal value As Boolean)
            _permitModifyDocument = value
        End Set
    End Property

    <Description("The Document Extract Permission.")>
    <DisplayName("Permit Extract")>
    <Category("Document Security")>
    Public Property PermitExtractContent As Boolean
        Get
            Return _permitExtractContent
        End Get
        Set(ByVal value As Boolean)
            _permitExtractContent = value
        End Set
    End Property

    Public Function HasSecurity() As Boolean
        Return True
    End Function

#End Region

#Region "Header Properties"

    ''' <summary>
    ''' The literal "Header" matches CategoryHeaderSegment, so this property sits in the same grid
    ''' group; changing one string without the other splits the group in two.
    ''' </summary>
    <Description("Enables the Document Header.")>
    <DisplayName("Header Enabled")>
    <Category("Header")>
    Public Property HeaderEnabled As Boolean
        Get
            ' Off after both a plain New and SetDefaults.
            Return _headerEnabled
        End Get
        Set(ByVal value As Boolean)
            _headerEnabled = value
        End Set
    End Property

    <Description("Text for the Document Header.")> _
    <DisplayName("Header Text")> _
    <Category(CategoryHeaderSegment)> _
    <EditorAttribute(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property HeaderText As String
        Get
            ' May hold several lines from the multi-line editor. SetDefaults sets an empty string,
            ' but a plain New leaves Nothing, which XmlSerializer leaves out of the file.
            Return _headerString
        End Get

        Set(ByVal value As String)
            _headerString = value
        End Set
    End Property

    ''' <summary>
    ''' The grid offers the font names from FontList, and RefreshProperties.All makes it re-read all
    ''' properties once a font is picked.
    ''' </summary>
    <Description("Font for the Document Header.")> _
    <DisplayName("Header Font Name")> _
    <Category(CategoryHeaderSegment)> _
    <TypeConverter(GetType(FontList))> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property HeaderFontName As String
        Get
            ' Stores any name; the converter limits the choices offered in the grid but not values
            ' assigned from code or XML.
            Return _headerFontName
        End Get

        Set(ByVal value As String)
            _headerFontName = value
        End Set
    End Property

    <Description("Font Size for the Document Header.")> _
    <DisplayName("Header Font Size")> _
    <Category(CategoryHeaderSegment)> _
    Public Property HeaderFontSize As Double
        Get
            ' SetDefaults sets 10 from _textFont.Size, while a plain New leaves 0.
            Return _headerFontSize
        End Get

        Set(ByVal value As Double)
            _headerFontSize = value
        End Set
    End Property

    <Description("Alignment of the Header Text.")> _
    <DisplayName("Header Alignment")> _
    <Category(CategoryHeaderSegment)> _
    Public Property HeaderAlignment As TextAlignment
        Get
            Return _headerAlign
        End Get

        Set(ByVal value As TextAlignment)
            _headerAlign = value
        End Set
    End Property

    <Description("Line Seperator for the Section Header.")> _
    <DisplayName("Header Line")> _
    <Category(CategoryHeaderSegment)> _
    Public Property HeaderLine As Boolean
        Get
            Return _headerLine
        End Get

        Set(ByVal value As Boolean)
            _headerLine = value
        End Set
    End Property

    <Description("The Header Content Spacing.")> _
    <DisplayName("Header Spacing")> _
    <Category(CategoryHeaderSegment)> _
    Public Property HeaderSpacing As Double
        Get
            Return _headerSpacing
        End Get

        Set(ByVal value As Double)
            _headerSpacing = value
        End Set
    End Property

#End Region

#Region "Page Numbers"

    <Description("Placement of the page number.")> _
    <DisplayName("Number Placing")> _
    <Category(CategoryPageNumberSegment)> _
    Public Property PageNumberPlacement As TextPlacement
        Get
            Return _pageNumberPlacement
        End Get

        Set(ByVal value As TextPlacement)
            _pageNumberPlacement = value
        End Set
    End Property

    <Description("Alignment of the page number.")> _
    <DisplayName("Number Alignment")> _
    <Category(CategoryPageNumberSegment)> _
    Public Property PageNumberAlignment As TextAlignment
        Get
            Return _pageNumberAlignment
        End Get

        Set(ByVal value As TextAlignment)
            _pageNumberAlignment = value
        End Set
    End Property

    ''' <summary>
    ''' The grid offers the choices from PDFPageNumberFormatsList for this value.
    ''' </summary>
    <Description("Format of the page number.")> _
    <DisplayName("Number Format")> _
    <Category(CategoryPageNumberSegment)> _
    <TypeConverter(GetType(PDFPageNumberFormatsList))>
    Public Property PageNumberFormat As String
        Get
            ' Stored as plain text, so a file can restore a format that is not in the converter's
            ' list.
            Return _pageNumberFormat
        End Get

        Set(ByVal value As String)
            _pageNumberFormat = value
        End Set
    End Property

#End Region

#Region "Date Format"

    ''' <summary>
    ''' Takes the Visual Basic DateFormat values GeneralDate, LongDate, ShortDate, LongTime and
    ''' ShortTime.
    ''' </summary>
    <Description("Format of the print date.")> _
    <DisplayName("Date Format")> _
    <Category(CategoryDocumentDateSegment)> _
    Public Property DateFormat As Microsoft.VisualBasic.DateFormat
        Get
            ' GeneralDate is DateFormat's zero member, so this reads GeneralDate after a plain New
            ' as well as after SetDefaults.
            Return _documentDateFormat
        End Get

        Set(ByVal value As Microsoft.VisualBasic.DateFormat)
            _documentDateFormat = value
        End Set
    End Property

    <Description("Placement of the print date.")> _
    <DisplayName("Date Placing")> _
    <Category(CategoryDocumentDateSegment)> _
    Public Property DatePlacement As TextPlacement
        Get
            Return _documentDatePlacement
        End Get

        Set(ByVal value As TextPlacement)
            _documentDatePlacement = value
        End Set
    End Property

    <Description("Alignment of the print date.")> _
    <DisplayName("Date Alignment")> _
    <Category(CategoryDocumentDateSegment)> _
    Public Property DateAlignment As TextAlignment
        Get
            Return _documentDateAlignment
        End Get

        Set(ByVal value As TextAlignment)
            _documentDateAlignment = value
        End Set
    End Property

#End Region

#Region "Footer Properties"

    ''' <summary>
    ''' The literal "Footer" matches CategoryFooterSegment, so this property sits in the same grid
    ''' group; changing one string without the other splits the group in two.
    ''' </summary>
    <Category("Footer")>
    <DisplayName("Footer Enabled")>
    <Description("Enables the Document Footer.")>
    Public Property FooterEnabled As Boolean
        Get
            ' Off after both a plain New and SetDefaults, whatever FooterText holds.
            Return _footerEnabled
        End Get
        Set(ByVal value As Boolean)
            _footerEnabled = value
        End Set
    End Property

    <Description("Text for the Document Footer.")> _
    <DisplayName("Footer Text")> _
    <Category(CategoryFooterSegment)> _
    <EditorAttribute(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property FooterText As String
        Get
            ' An empty string after SetDefaults and Nothing after a plain New; a Nothing value is
            ' left out of the XML.
            Return _footerString
        End Get

        Set(ByVal value As String)
            _footerString = value
        End Set
    End Property

    ''' <summary>
    ''' The grid offers the font names from FontList, and RefreshProperties.All makes it re-read all
    ''' properties once a font is picked.
    ''' </summary>
    <Description("Font Name for the Document Footer.")> _
    <DisplayName("Footer Font Name")> _
    <Category(CategoryFooterSegment)> _
    <TypeConverter(GetType(FontList))> _
    <RefreshProperties(RefreshProperties.All)> _
    Public Property FooterFontName As String
        Get
            ' Like HeaderFontName, any string is accepted here, whether or not FontList offers it.
            Return _footerFontName
        End Get

        Set(ByVal value As String)
            _footerFontName = value
        End Set
    End Property

    <Description("Font Size for the Document Footer.")> _
    <DisplayName("Footer Font Size")> _
    <Category(CategoryFooterSegment)> _
    Public Property FooterFontSize As Double
        Get
            ' SetDefaults copies the Single size 10 from _textFont and widens it to Double.
            Return _footerFontSize
        End Get

        Set(ByVal value As Double)
            _footerFontSize = value
        End Set
    End Property

    <Description("Alignment of the Footer Text.")> _
    <DisplayName("Footer Alignment")> _
    <Category(CategoryFooterSegment)> _
    Public Property FooterAlignment As TextAlignment
        Get
            Return _footerAlign
        End Get

        Set(ByVal value As TextAlignment)
            _footerAlign = value
        End Set
    End Property

    <Description("Line Seperator for the Section Footer.")> _
    <DisplayName("Footer Line")> _
    <Category(CategoryFooterSegment)> _
    Public Property FooterLine As Boolean
        Get
            Return _footerLine
        End Get

        Set(ByVal value As Boolean)
            _footerLine = value
        End Set
    End Property

    <Description("The Footer Content Spacing.")> _
    <DisplayName("Footer Spacing")> _
    <Category(CategoryFooterSegment)> _
    Public Property FooterSpacing As Double
        Get
            Return _footerSpacing
        End Get

        Set(ByVal value As Double)
            _footerSpacing = value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' Inside this class an unqualified call to FormatDateTime resolves to this member, not the
    ''' Visual Basic runtime function of the same name; qualify the runtime one if it is meant.
    ''' </summary>
    Public Function FormatDateTime(ByVal e As DateTime) As String
        Return Nothing
    End Function

    Private Shared Function GetFileDirectory(ByVal e As Integer) As String
        Return Nothing
    End Function

#Region "IDisposable Support"

    Public Sub Dispose() Implements IDisposable.Dispose

    End Sub

    Protected Sub Dispose(ByVal disposing As Boolean)

    End Sub

#End Region

#End Region

End Class
End Namespace
