' Turns HTML into PDF bytes or files through one shared TuesPechkin converter, then can add
' PdfSharp passwords and permissions. Every member is Shared, so the converter and PDFSettings are
' process-wide state that all callers share. Each path builds an HtmlToPdfDocument with global
' settings and one HTML object. GetPDF and the SavePDF overloads pass it through ConvertPDF, which
' converts it and then calls SetSecurity with PDFSettings. The document-based SaveTempPDF writes
' the raw converter output and applies no security.
Namespace ContentConvertor
Public Class HTMLToPDF

#Region "Declarations"

    ''' <summary>
    ''' Created on first read of Converter and then reused by every conversion in the process.
    ''' </summary>
    Private Shared _Converter As TuesPechkin.IConverter
    Private Shared _Remote As Boolean = False
    Private Shared _Filename As String
    ''' <summary>
    ''' Has no default value, so ConvertPDF and SetSecurity would read Security from a null object
    ''' until PDFSettings has been assigned.
    ''' </summary>
    Private Shared Settings As PDFDocument.Settings

#End Region

#Region "Properties"

    Public Shared Property Remote As Boolean
        Get
            Return _Remote
        End Get
        Set(value As Boolean)
            _Remote = value
        End Set
    End Property

    Public Shared Property LastFileName As String
        Get
            Return _Filename
        End Get
        Set(value As String)
            _Filename = value
        End Set
    End Property

    ''' <summary>
    ''' Password and security settings are set with this object.
    ''' Note that all settings must be set before we call SaveTempPDF, ConvertPDF, etc.
    ''' </summary>
    Public Shared Property PDFSettings As PDFDocument.Settings
        Get
            Return Settings
        End Get
        Set(value As PDFDocument.Settings)
            Settings = value
        End Set
    End Property
    Public Shared ReadOnly Property Converter As TuesPechkin.IConverter
        Get
            ' Locking on the type object means that when several threads read Converter for the
            ' first time, only one converter is built. The rest get that same instance.
            SyncLock GetType(HTMLToPDF)
            If _Converter Is Nothing Then
                ' The embedded native library is deployed to a temporary folder and loaded through
                ' a remoting toolset. ThreadSafeConverter wraps it so that calls to Convert from
                ' any thread go through this one instance.
                Dim oConverterFactory As New TuesPechkin.ThreadSafeConverter(
                New TuesPechkin.RemotingToolset(Of TuesPechkin.PdfToolset)(
                    New TuesPechkin.WinAnyCPUEmbeddedDeployment(
                        New TuesPechkin.TempFolderDeployment()
                    )
                ))

                _Converter = oConverterFactory
            End If
            End SyncLock

            Return _Converter
        End Get
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' An empty filename becomes a random name from GetRandomFileName with no directory, so the
    ''' file is written relative to the current working directory. The name is also used as the PDF
    ''' title.
    ''' </summary>
    Public Shared Sub SaveTempPDF(ByVal sHTML As String, Optional ByVal sFilename As String = "", Optional ByVal bLandscape As Boolean = False)

        'We need a file to save to
        If sFilename = "" Then
            sFilename = System.IO.Path.GetRandomFileName
        End If

        Dim oPDF = New TuesPechkin.HtmlToPdfDocument() With {
            .GlobalSettings = New TuesPechkin.GlobalSettings() With {
                .Orientation = If(bLandscape, TuesPechkin.GlobalSettings.PaperOrientation.Landscape, TuesPechkin.GlobalSettings.PaperOrientation.Portrait),
                .OutputFile = sFilename,
                .DocumentTitle = sFilename,
                .ImageQuality = 100,
                .ImageDpi = 300
            }
        }

        'We already have the content in an html so we simply have to add it to the converter
        oPDF.Objects.Add(
                New TuesPechkin.ObjectSettings() With {
                    .HtmlText = sHTML,
                    .WebSettings = New TuesPechkin.WebSettings() With {
                        .DefaultEncoding = "utf-8",
                        .LoadImages = True,
                        .EnableJavascript = True
                    }
                }
        )

        'Save the pdf
        SaveTempPDF(oPDF, sFilename, bLandscape)

    End Sub

    ''' <summary>
    ''' The document is converted at most five times. It stops as soon as the target file exists and
    ''' is not empty.
    ''' </summary>
    Public Shared Sub SaveTempPDF(ByVal oPDF As TuesPechkin.HtmlToPdfDocument, Optional ByVal sFilename As String = "", Optional ByVal bLandscape As Boolean = False)

        'We need to convert the html to pdf
        Dim iAttempt As Integer
        ' The file is written again only while it is missing or has zero length. For example, if
        ' the first attempt writes 0 bytes, a second conversion runs. If the file already holds
        ' data before the call, no conversion happens at all.
        Do While (IO.File.Exists(sFilename) = False OrElse IO.File.ReadAllBytes(sFilename).Length = 0) And iAttempt < 5
            iAttempt += 1
            Dim PDF As Byte() = Converter.Convert(oPDF)
            IO.File.WriteAllBytes(sFilename, PDF)
        Loop


    End Sub


    ''' <summary>
    ''' The page is downloaded as one string, and only that text is handed to the string overload,
    ''' with portrait orientation and Subject as the title.
    ''' </summary>
    Public Shared Sub SavePDF(ByVal URL As System.Uri, ByVal Target As String, Optional ByVal Subject As String = "")

        Dim HTML As String
        Using oClient As New Net.WebClient()
            HTML = oClient.DownloadString(URL)
        End Using

        SavePDF(HTML, Target, Subject)

    End Sub
    ''' <summary>
    ''' HTMLFile holds HTML markup, not a path, because it is assigned to HtmlText. The result goes
    ''' through GetPDF, so PDFSettings security is applied.
    ''' </summary>
    Public Shared Sub SavePDF(ByVal HTMLFile As String, ByVal PDFFile As String, Optional ByVal Subject As String = "", Optional ByVal Landscape As Boolean = False)

        'Convert the pdf
        Dim oDocument As New TuesPechkin.HtmlToPdfDocument() With {
           .GlobalSettings = New TuesPechkin.GlobalSettings() With {
                .Orientation = If(Landscape, TuesPechkin.GlobalSettings.PaperOrientation.Landscape, TuesPechkin.GlobalSettings.PaperOrientation.Portrait),
                .ImageQuality = 100,
                .ImageDpi = 300,
                .DocumentTitle = Subject
            }
        }
        oDocument.Objects.Add(New TuesPechkin.ObjectSettings() With {.HtmlText = HTMLFile})
        Dim PDF As Byte() = GetPDF(oDocument, Subject)

        Dim i As Integer = 0
        ' Writing happens only while PDFFile does not exist, with up to three tries and a 100 ms
        ' pause after each one. If PDFFile already exists, it is left unchanged and the new PDF is
        ' discarded.
        Do While IO.File.Exists(PDFFile) = False And i < 3
            IO.File.WriteAllBytes(PDFFile, PDF)
            System.Threading.Thread.Sleep(100)
            i += 1
        Loop

    End Sub
    ''' <summary>
    ''' This changes the caller's document in place. A non-empty Subject replaces the title, and an
    ''' empty Subject keeps whatever title the document already had.
    ''' </summary>
    Public Shared Function GetPDF(ByVal HTMLDocument As TuesPechkin.HtmlToPdfDocument, Optional ByVal Subject As String = "") As Byte()

        'Set the title of the pdf
        If Subject <> "" Then HTMLDocument.GlobalSettings.DocumentTitle = Subject

        'Convert the pdf
        Return ConvertPDF(HTMLDocument)

    End Function

    ''' <summary>
    ''' The caller's document is changed. Each call adds one more HTML object, so reusing the same
    ''' document adds pages from earlier calls. Landscape = False does not reset the orientation to
    ''' portrait.
    ''' </summary>
    Public Shared Sub SavePDF(ByVal HTMLFile As String, ByVal HTMLDocument As TuesPechkin.HtmlToPdfDocument, Optional ByVal PDFFile As String = "", Optional ByVal Landscape As Boolean = False)

        'Convert the pdf
        If Landscape Then HTMLDocument.GlobalSettings.Orientation = TuesPechkin.GlobalSettings.PaperOrientation.Landscape
        HTMLDocument.Objects.Add(New TuesPechkin.ObjectSettings() With {.HtmlText = HTMLFile})
        Dim PDF As Byte() = GetPDF(HTMLDocument)

        Dim i As Integer = 0
        ' The same rule as the other SavePDF overload applies: an existing PDFFile is never
        ' overwritten.
        Do While IO.File.Exists(PDFFile) = False And i < 3
            IO.File.WriteAllBytes(PDFFile, PDF)
            System.Threading.Thread.Sleep(100)
            i += 1
        Loop

    End Sub
    ''' <summary>
    ''' Always portrait, with Subject as the title even when Subject is empty.
    ''' </summary>
    Public Shared Function GetPDF(ByVal HTML As String, Optional ByVal Subject As String = "") As Byte()

        'We need an HTML document and settings
        Dim HTMLDocument As New TuesPechkin.HtmlToPdfDocument() With {
           .GlobalSettings = New TuesPechkin.GlobalSettings() With {
                .Orientation = TuesPechkin.GlobalSettings.PaperOrientation.Portrait,
                .ImageQuality = 100,
                .ImageDpi = 300,
                .DocumentTitle = Subject
            }
        }

        'We already have the content in html so we simply have to add it to the converter
        HTMLDocument.Objects.Add(New TuesPechkin.ObjectSettings() With {.HtmlText = HTML})

        'Convert the pdf
        Return ConvertPDF(HTMLDocument)

    End Function

    ''' <summary>
    ''' This is the common route that GetPDF and SavePDF take to produce bytes, so every PDF made
    ''' this way gets the current PDFSettings security.
    ''' </summary>
    Public Shared Function ConvertPDF(ByVal HTMLDocument As TuesPechkin.HtmlToPdfDocument) As Byte()

        'We need to convert the html to pdf
        Dim PDF As Byte() = HTMLToPDF.Converter.Convert(HTMLDocument)

        'Apply the security settings before returning the content array
        Return SetSecurity(PDF, PDFSettings)

    End Function

    ''' <summary>
    ''' Convert Thread callback - method cannot be changed. Tricky...
    ''' </summary>
    Private Shared Sub SaveTempPDF()

        'Just to enforce no processing occurrs until we use the singleton
        Dim oTemp As TuesPechkin.IConverter = _Converter
    End Sub


#End Region

#Region "Security"

    ''' <summary>
    ''' Set the pdf document security
    ''' </summary>
    Public Overloads Shared Sub SetSecurity(ByVal Document As PdfSharp.Pdf.PdfDocument, ByVal Permissions As PDFDocument.Settings)

        ' With security disabled, the document is left exactly as it was loaded.
        If Permissions.Security.Enabled = False Then Exit Sub

        ' The certificate route belongs to SetCertificate, so that case sets neither encryption
        ' nor passwords here. Both the weak and strong branches use 128-bit encryption. Only the
        ' weak branch copies the eight permission flags; the strong branch keeps PdfSharp's
        ' defaults.
        If Permissions.Security.Certificate = False Then

            'Set 128 bit encryption
            If Permissions.Security.Password.Weak = True Then

                'set the encrpytion on the pdf
                Document.SecuritySettings.DocumentSecurityLevel = PdfSharp.Pdf.Security.PdfDocumentSecurityLevel.Encrypted128Bit

                'Set the permissions on the pdf
                Document.SecuritySettings.PermitAccessibilityExtractContent = Permissions.Security.AllowUseAccessibility
                Document.SecuritySettings.PermitAnnotations = Permissions.Security.AllowModifyAnnotations
                Document.SecuritySettings.PermitAssembleDocument = Permissions.Security.AllowAssembly
                Document.SecuritySettings.PermitExtractContent = Permissions.Security.AllowCopyContent
                Document.SecuritySettings.PermitFormsFill = Permissions.Security.AllowFillIn
                Document.SecuritySettings.PermitFullQualityPrint = Permissions.Security.AllowHighPrint
                Document.SecuritySettings.PermitModifyDocument = Permissions.Security.AllowEditContent
                Document.SecuritySettings.PermitPrint = Permissions.Security.AllowLowPrint

            Else
                'set the encrpytion on the pdf
                Document.SecuritySettings.DocumentSecurityLevel = PdfSharp.Pdf.Security.PdfDocumentSecurityLevel.Encrypted128Bit
            End If

            'Set the wpasswords
            Document.SecuritySettings.UserPassword = Permissions.Security.Password.User
            Document.SecuritySettings.OwnerPassword = Permissions.Security.Password.Owner

        End If


    End Sub
    ''' <summary>
    ''' The returned array is a new, re-saved copy when security is enabled. When it is disabled,
    ''' the input array itself is returned.
    ''' </summary>
    Public Overloads Shared Function SetSecurity(ByVal Content As Byte(), ByVal Permissions As PDFDocument.Settings) As Byte()

        'Load the document into the apply security is required
        If Permissions.Security.Enabled Then
            'Load the pdf doc
            Dim Document As PdfSharp.Pdf.PdfDocument = PdfSharp.Pdf.IO.PdfReader.Open(New IO.MemoryStream(Content), PdfSharp.Pdf.IO.PdfDocumentOpenMode.Modify)

            ' A certificate request skips the password settings completely and relies only on
            ' SetCertificate.
            If Permissions.Security.Certificate = True Then
                SetCertificate(Document, Permissions)
                Dim oStream As New IO.MemoryStream()
                ' Passing False keeps the MemoryStream open after saving, so ToArray can still
                ' read the saved bytes.
                Document.Save(oStream, False)
                Return oStream.ToArray()

            Else

                ' This is the Document overload, which applies the encryption level, the passwords
                ' and, in the weak case, the permission flags before saving.
                SetSecurity(Document, Permissions)
                Dim oStream As New IO.MemoryStream()
                Document.Save(oStream, False)
                Return oStream.ToArray()
            End If


        Else
            ' No PdfSharp parsing takes place, so the converter's bytes pass through untouched.
            Return Content
        End If

    End Function
    ''' <summary>
    ''' Set a certificate security
    ''' </summary>
    Public Overloads Shared Sub SetCertificate(ByVal Document As PdfSharp.Pdf.PdfDocument, ByVal Permissions As PDFDocument.Settings)


    End Sub

#End Region


End Class
End Namespace
