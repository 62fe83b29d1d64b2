Imports System.IO
Imports MIROVAN.DataURIHelper

''' <summary>
''' Data URIs and their cryptography (010), the content convertor's PDF settings file
''' and property-grid lists (002, 015).
''' </summary>
Public Class DataURIConvertorTests
    Inherits LicensedTest

    <Fact>
    Public Sub DataURI_ParsedIntoItsPartsAndLocation()
        Dim uri As New DataURIBuilderBase()
        uri.ParseURI("ftp://ann:s3cret@files.example.com:2121/data/sales.csv")

        Assert.Equal("ftp", uri.Scheme)
        Assert.Equal("files.example.com", uri.Host)
        Assert.Equal(2121, uri.Port)
        Assert.Equal("/data/sales.csv", uri.GetPath())
        Assert.Equal("ann", uri.GetCredentials().UserName)
        Assert.Equal("ann:s3cret@files.example.com:2121", uri.GetLocation())
        Assert.Equal("ftp://files.example.com:2121", uri.GetHostPath())

        uri.ParseURI("http://example.org/feed.xml")
        Assert.Equal("example.org", uri.GetLocation())
        Assert.False(DataURIBuilderBase.IsValid("::not a uri::"))
    End Sub

    <Fact>
    Public Sub SourceURIs_BuiltAndReadBackWithTheirFileOptionsAndScheme()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "DataURIConvertor URIs")
        Dim csvFile As String = Path.Combine(folder, "sales.csv")

        ' The report engine's delimited-text source: a CSV reader made from a file URI.
        Dim csv As New DataCSVBuilderRead(New Uri(csvFile).AbsoluteUri)
        Assert.Equal(csvFile, csv.File)
        Assert.Equal("file", csv.Scheme)
        csv.HasHeader = True
        csv.Separator = ";"c
        csv.UserColumnNamesCasing(DataURIBuilder.CasingTypes.Upper)
        Dim csvBack As DataCSVBuilderRead = DataCSVBuilderRead.Parse(csv.GetBuilder())
        Assert.Equal(csvFile, csvBack.File)
        Assert.Equal("file", csvBack.Scheme)
        Assert.True(csvBack.HasHeader)
        Assert.Equal(";"c, csvBack.Separator)
        Assert.Equal(DataURIBuilder.CasingTypes.Upper, csvBack.UserColumnNamesCasing())
        Assert.False(DataCSVBuilderRead.Parse(csvFile).HasHeader)

        ' The App's workbook and XML dialogs keep a builder and its File.
        Dim xlsx As New DataXLSXBuilderRead() With {.File = Path.Combine(folder, "book.xlsx"), .HasHeader = False}
        Dim xlsxBack As DataXLSXBuilderRead = DataXLSXBuilderRead.Parse(xlsx.GetBuilder())
        Assert.Equal(xlsx.File, xlsxBack.File)
        Assert.False(xlsxBack.HasHeader)
        Assert.True(DataXLSXBuilderRead.Parse("data:" & xlsx.File).HasHeader)

        Dim xml As New DataXMLBuilderRead() With {.File = Path.Combine(folder, "a.xml"), .XMLDataType = DataXMLBuilderSchema.XMLDataTypes.XML_Document}
        Dim xmlBack As DataXMLBuilderRead = DataXMLBuilderRead.Parse(xml.GetBuilder())
        Assert.Equal(xml.File, xmlBack.File)
        Assert.Equal(DataXMLBuilderSchema.XMLDataTypes.XML_Document, xmlBack.XMLDataType)

        Dim json As New DataJSonBuilderRead() With {.File = Path.Combine(folder, "a.json"), .RemoveAttributes = False}
        json.UserColumnNames(False)
        Dim jsonBack As DataJSonBuilderRead = DataJSonBuilderRead.Parse(json.GetBuilder())
        Assert.Equal(json.File, jsonBack.File)
        Assert.False(jsonBack.RemoveAttributes)
        Assert.False(jsonBack.UserColumnNames())

        Dim rss As New DataRSSBuilderRead("http://example.org/rss.xml")
        Assert.Equal("http://example.org/rss.xml", rss.File)
        Dim rssBack As New DataRSSBuilderRead(rss.GetBuilder())
        Assert.Equal("http://example.org/rss.xml", rssBack.File)
        Assert.Equal("http", rssBack.Scheme)
    End Sub

    <Fact>
    Public Sub Cryptography_DecryptGivesBackWhatEncryptMade()
        ' The drawing library's own calls: a fresh Cryptography for each, the same password.
        Dim sealed As String = MIROVAN.DrawingLibrary.EncryptionBase.EncryptData("Hello chart", "pw")
        Assert.NotEqual("Hello chart", sealed)
        Assert.Equal("Hello chart", MIROVAN.DrawingLibrary.EncryptionBase.DecryptData(sealed, "pw"))
        Dim bytes As Byte() = MIROVAN.DrawingLibrary.EncryptionBase.EncryptData(New Byte() {1, 2, 3, 4, 5}, "pw")
        Assert.Equal(New Byte() {1, 2, 3, 4, 5}, MIROVAN.DrawingLibrary.EncryptionBase.DecryptData(bytes, "pw"))

        Dim des As New Cryptography(Cryptography.Algorithm.TripleDES, Cryptography.EncodingType.HEX) With {.Password = "key one"}
        Dim hex As String = des.EncryptString("abc")
        Assert.Matches("^([0-9a-f]{2} )+$", hex)
        Assert.Equal("abc", New Cryptography(Cryptography.Algorithm.TripleDES, Cryptography.EncodingType.HEX) With {.Password = "key one"}.DecryptString(hex))

        ' A wrong password: Decrypt gives nothing back and keeps the exception.
        Dim wrong As New Cryptography(Cryptography.Algorithm.TripleDES, Cryptography.EncodingType.HEX) With {.Password = "key two"}
        Assert.Null(wrong.Decrypt(des.Encrypt(New Byte() {7, 8, 9})))
        Assert.NotNull(wrong.CryptoException)
    End Sub

    <Fact>
    Public Sub Cryptography_GenerateHashOnlyWithAHashAlgorithm()
        Dim sha As New Cryptography(Cryptography.Algorithm.SHA256)
        Dim hash As String = sha.GenerateHash("abc")
        Assert.Matches("^([0-9a-f]{2} ){32}$", hash)
        Assert.Equal(hash, New Cryptography(Cryptography.Algorithm.SHA256).GenerateHash("abc"))
        Assert.NotEqual(hash, sha.GenerateHash("abd"))
        Assert.Throws(Of System.Security.Cryptography.CryptographicException)(Function() New Cryptography().GenerateHash("abc"))
    End Sub

    <Fact>
    Public Sub PDFSettings_SavedAndLoadedFromTheUsersDataFolder()
        Dim dataHome As String = Environment.GetEnvironmentVariable("XDG_DATA_HOME")
        Dim folder As String = Path.Combine(Path.GetTempPath(), "DataURIConvertorHome")
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", folder)
        Try
            Dim pdf As New MIROVAN.ContentConvertor.PDFDocument.Settings()
            MIROVAN.ContentConvertor.PDFDocument.Settings.SetDefaults(pdf)
            pdf.FooterText = "Confidential"
            pdf.Save()
            Assert.StartsWith(folder, MIROVAN.ContentConvertor.PDFDocument.Settings.GetLocalDataFileName())
            Assert.True(pdf.Exists())
            Assert.Equal("Confidential", MIROVAN.ContentConvertor.PDFDocument.Settings.Load().FooterText)
        Finally
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", dataHome)
        End Try
    End Sub

    <Fact>
    Public Sub PDFSettingsGrid_OffersTheInstalledFontsAndPageNumberFormats()
        Dim options As New MIROVAN.IndigoDQM.Configuration.Settings()
        options.SetDefaults()
        ' The converters the option page's property grid asks for the two drop-downs.
        Dim properties = ComponentModel.TypeDescriptor.GetProperties(options.PDFSettings)
        Dim fonts = properties("HeaderFontName").Converter.GetStandardValues()
        Assert.True(fonts.Count > 0)
        Assert.Equal(MIROVAN.ContentConvertor.FontList.Fonts.Length, fonts.Count)
        Dim formats = properties("PageNumberFormat").Converter.GetStandardValues().Cast(Of String)().ToList()
        Assert.Contains("Page [page] of [topage]", formats)
        Assert.Equal(MIROVAN.ContentConvertor.PDFPageNumberFormatsList.PageNumberFormatsList.Length, formats.Count)
    End Sub

End Class
