' Stand-in for TuesPechkin (a .NET wrapper over the native wkhtmltopdf renderer), which can't be
' had here. It keeps the document and settings classes the callers build and hands the HTML on
' to HtmlRenderer.PdfSharp, a managed HTML-to-PDF renderer over PDFsharp. The deployment and
' toolset classes only carry the chain the callers construct; nothing native is loaded. PDFsharp's
' own font lookup reads fonts through Windows GDI, so fonts are read from the font files instead.
Imports TheArtOfDev.HtmlRenderer.PdfSharp

Namespace TuesPechkin

    Public Enum Unit
        Inches
        Millimeters
        Centimeters
    End Enum

    Public Class MarginSettings
        Public Property Top As Double
        Public Property Right As Double
        Public Property Bottom As Double
        Public Property Left As Double
        Public Property Unit As Unit = Unit.Millimeters
    End Class

    Public Class GlobalSettings

        Public Enum PaperOrientation
            Portrait
            Landscape
        End Enum

        Public Enum DocumentColorMode
            Color
            Grayscale
        End Enum

        Public Property Orientation As PaperOrientation = PaperOrientation.Portrait
        Public Property OutputFile As String
        Public Property DocumentTitle As String
        ''' <summary>
        ''' Neither this nor ImageDpi is read by the converter here, which takes only Orientation,
        ''' DocumentTitle and OutputFile from these settings. TuesPechkin passes both on to
        ''' wkhtmltopdf for the images it embeds.
        ''' </summary>
        Public Property ImageQuality As Integer
        Public Property ImageDpi As Integer
    End Class

    Public Class WebSettings
        Public Property DefaultEncoding As String
        Public Property LoadImages As Boolean
        ''' <summary>
        ''' Ignored here: HtmlRenderer lays out HTML and CSS without running scripts. wkhtmltopdf
        ''' runs them when this setting is on.
        ''' </summary>
        Public Property EnableJavascript As Boolean
    End Class

    Public Class ObjectSettings
        Public Property PageUrl As String
        Public Property HtmlText As String
        Public Property WebSettings As New WebSettings
    End Class

    Public Interface IDocument
    End Interface

    Public Class HtmlToPdfDocument
        Implements IDocument

        Public Property GlobalSettings As New GlobalSettings
        Public Property Objects As New List(Of ObjectSettings)
    End Class

    Public Interface IConverter
        Function Convert(document As IDocument) As Byte()
    End Interface

    Public Interface IDeployment
    End Interface

    Public Interface IToolset
    End Interface

    Public Class TempFolderDeployment
        Implements IDeployment
    End Class

    Public Class WinAnyCPUEmbeddedDeployment
        Implements IDeployment

        Public Sub New(physical As IDeployment)
            Me.Physical = physical
        End Sub

        Public ReadOnly Property Physical As IDeployment
    End Class

    Public Class PdfToolset
        Implements IToolset

        Public Sub New()
        End Sub

        Public Sub New(deployment As IDeployment)
            Me.Deployment = deployment
        End Sub

        Public ReadOnly Property Deployment As IDeployment
    End Class

    Public Class RemotingToolset(Of T As IToolset)
        Implements IToolset

        Public Sub New(deployment As IDeployment)
            Me.Deployment = deployment
        End Sub

        Public ReadOnly Property Deployment As IDeployment
    End Class

    ''' <summary>
    ''' Renders each object's HTML (HtmlText, else the page at PageUrl when it is a real address)
    ''' into one PDF. Conversions are serialised, as the name promises.
    ''' </summary>
    Public Class ThreadSafeConverter
        Implements IConverter

        Private Shared ReadOnly _lock As New Object

        Public Sub New(toolset As IToolset)
            Me.Toolset = toolset
        End Sub

        Public ReadOnly Property Toolset As IToolset

        Public Function Convert(document As IDocument) As Byte() Implements IConverter.Convert
            Dim doc As HtmlToPdfDocument = DirectCast(document, HtmlToPdfDocument)
            Dim html As New System.Text.StringBuilder
            ' Every object's HTML is joined into one string and laid out as a single flow.
            ' wkhtmltopdf starts each object on a new page.
            For Each o As ObjectSettings In doc.Objects
                If o.HtmlText IsNot Nothing Then
                    html.Append(o.HtmlText)
                ElseIf o.PageUrl IsNot Nothing AndAlso Uri.IsWellFormedUriString(o.PageUrl, UriKind.Absolute) Then
                    Using client As New Net.WebClient()
                        html.Append(client.DownloadString(o.PageUrl))
                    End Using
                End If
            Next
            SyncLock _lock
                If PdfSharp.Fonts.GlobalFontSettings.FontResolver Is Nothing Then PdfSharp.Fonts.GlobalFontSettings.FontResolver = New FileFontResolver()
                Dim config As New PdfGenerateConfig With {.PageSize = PdfSharp.PageSize.A4}
                If doc.GlobalSettings.Orientation = GlobalSettings.PaperOrientation.Landscape Then
                    config.PageOrientation = PdfSharp.PageOrientation.Landscape
                End If
                Using pdf As PdfSharp.Pdf.PdfDocument = PdfGenerator.GeneratePdf(html.ToString(), config)
                    If Not String.IsNullOrEmpty(doc.GlobalSettings.DocumentTitle) Then pdf.Info.Title = doc.GlobalSettings.DocumentTitle
                    Using ms As New IO.MemoryStream()
                        pdf.Save(ms, False)
                        Dim bytes As Byte() = ms.ToArray()
                        If Not String.IsNullOrEmpty(doc.GlobalSettings.OutputFile) Then IO.File.WriteAllBytes(doc.GlobalSettings.OutputFile, bytes)
                        Return bytes
                    End Using
                End Using
            End SyncLock
        End Function
    End Class

    ''' <summary>
    ''' Finds a font face among the TrueType files of the system's font folders by its file name
    ''' (family, then Bold/Italic/Oblique); a family that isn't there falls back to DejaVu Sans or
    ''' the first font found, with bold and italic simulated.
    ''' </summary>
    Friend Class FileFontResolver
        Implements PdfSharp.Fonts.IFontResolver

        Private ReadOnly _files As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Sub New()
            For Each folder As String In {Environment.GetFolderPath(Environment.SpecialFolder.Fonts), "/usr/share/fonts", "/usr/local/share/fonts"}
                If String.IsNullOrEmpty(folder) OrElse Not IO.Directory.Exists(folder) Then Continue For
                For Each file As String In IO.Directory.GetFiles(folder, "*.ttf", IO.SearchOption.AllDirectories)
                    Dim key As String = IO.Path.GetFileNameWithoutExtension(file).Replace("-", "").Replace(" ", "").ToLowerInvariant()
                    If Not _files.ContainsKey(key) Then _files.Add(key, file)
                Next
            Next
        End Sub

        Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As PdfSharp.Fonts.FontResolverInfo Implements PdfSharp.Fonts.IFontResolver.ResolveTypeface
            Dim suffixes As String() = If(isBold AndAlso isItalic, {"bolditalic", "boldoblique", "bi"}, If(isBold, {"bold", "bd", "b"}, If(isItalic, {"italic", "oblique", "i"}, {"", "regular", "book"})))
            For Each family As String In {familyName.Replace(" ", "").ToLowerInvariant(), "dejavusans"}
                For Each suffix As String In suffixes
                    If _files.ContainsKey(family & suffix) Then Return New PdfSharp.Fonts.FontResolverInfo(family & suffix)
                Next
                For Each suffix As String In {"", "regular", "book"}
                    If _files.ContainsKey(family & suffix) Then Return New PdfSharp.Fonts.FontResolverInfo(family & suffix, isBold, isItalic)
                Next
            Next
            If _files.Count = 0 Then Return Nothing
            Return New PdfSharp.Fonts.FontResolverInfo(_files.Keys.First(), isBold, isItalic)
        End Function

        Public Function GetFont(faceName As String) As Byte() Implements PdfSharp.Fonts.IFontResolver.GetFont
            Return IO.File.ReadAllBytes(_files(faceName))
        End Function
    End Class

End Namespace
