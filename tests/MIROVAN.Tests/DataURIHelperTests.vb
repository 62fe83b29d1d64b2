Imports MIROVAN.DataURIHelper

''' <summary>
''' Each test sets options on a builder, writes them out with GetBuilder and checks what Parse or
''' HasParams sees in that output; the last two tests cover the text-file helpers and
''' EncryptionBase.
''' </summary>
Public Class DataURIHelperTests
    Inherits LicensedTest

    <Fact>
    Public Sub WebScraperDataURI_ReadsBackWhatItWrites()
        Dim scraper As New DataWebScraperBuilderFile()
        scraper.SetDefaults()
        scraper.UserColumnNamesCasing(DataURIBuilder.CasingTypes.Upper)
        scraper.HTMLEncodingParse(False)
        scraper.MaxCrawlPages = 25
        scraper.CrawlAction = DataWebScraperBuilder.CrawlActions.Content Or DataWebScraperBuilder.CrawlActions.Links
        ' The path holds a backslash and a semicolon, so the written builder has to carry both
        ' inside a single value and give them back unchanged.
        scraper.CrawlFilterFile = "C:\lists\filters;v2.txt"
        scraper.MaxURLs = 7

        Dim read As DataWebScraperBuilderFile = DataWebScraperBuilderFile.Parse(scraper.GetBuilder())

        Assert.Equal(DataURIBuilder.CasingTypes.Upper, read.UserColumnNamesCasing())
        Assert.False(read.HTMLEncodingParse())
        Assert.Equal(25, read.MaxCrawlPages)
        Assert.Equal(DataWebScraperBuilder.CrawlActions.Content Or DataWebScraperBuilder.CrawlActions.Links, read.CrawlAction)
        Assert.Equal("C:\lists\filters;v2.txt", read.CrawlFilterFile)
        Assert.Equal(7, read.MaxURLs)
        ' UserColumnNames was never set above, yet the parsed builder is expected to report True.
        Assert.True(read.UserColumnNames())
    End Sub

    <Fact>
    Public Sub WebScraperDataURI_KeepsFiltersThatHoldAnEqualsSign()
        Dim scraper As New DataWebScraperBuilder()
        ' Both filters contain '=', so Parse must take each value whole rather than splitting it
        ' at the first equals sign.
        scraper.CrawlFilter = "http://example.com/list?page=2"
        scraper.ContentFilter = "class=price"

        Dim read As DataWebScraperBuilder = DataWebScraperBuilder.Parse(scraper.GetBuilder())

        Assert.Equal("http://example.com/list?page=2", read.CrawlFilter)
        Assert.Equal("class=price", read.ContentFilter)
    End Sub

    <Fact>
    Public Sub WebScraperDataURI_HasParamsOnlyWhereItsOptionsAreWritten()
        Dim scraper As New DataWebScraperBuilderFile()
        ' A builder with nothing set writes no options, so HasParams is False.
        Assert.False(DataWebScraperBuilderFile.HasParams(scraper.GetBuilder()))

        scraper.MaxURLs = 7
        Assert.True(DataWebScraperBuilderFile.HasParams(scraper.GetBuilder()))

        ' With MaxURLs back at 0, MaxCrawlPages alone has to make HasParams True, and the base
        ' DataWebScraperBuilder check is expected to see it too.
        scraper.MaxURLs = 0
        scraper.MaxCrawlPages = 25
        Assert.True(DataWebScraperBuilder.HasParams(scraper.GetBuilder()))
    End Sub

    <Fact>
    Public Sub XLSDataURI_HasParamsWhereItsHeaderOptionIsWritten()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "book.xls")
        Dim xls As New DataXLSBuilderRead() With {.File = file}
        ' HasHeader starts True and is then not written, so HasParams is False until it is set to
        ' False.
        Assert.False(DataXLSBuilderRead.HasParams(xls.GetBuilder()))

        xls.HasHeader = False
        Assert.True(DataXLSBuilderRead.HasParams(xls.GetBuilder()))
    End Sub

    <Fact>
    Public Sub XLSDataURI_HasAHeaderByDefaultFromEveryConstructor()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "book.xls")

        ' Covers the parameterless, path and Uri constructors, plus the XLSX reader's Uri
        ' constructor.
        Assert.True(New DataXLSBuilderRead().HasHeader)
        Assert.True(New DataXLSBuilderRead(file).HasHeader)
        Assert.True(New DataXLSBuilderRead(New Uri(file)).HasHeader)
        Assert.True(New DataXLSXBuilderRead(New Uri(file)).HasHeader)
    End Sub

    <Fact>
    Public Sub XLSDataURI_ReadsBackTheColumnPrefixAsTyped()
        Dim xls As New DataXLSBuilderRead() With {.File = IO.Path.Combine(IO.Path.GetTempPath(), "book.xls")}
        xls.UserColumnNamesPrefix("Col_")

        ' The prefix must come back with its case and trailing underscore, not normalised.
        Assert.Equal("Col_", DataXLSBuilderRead.Parse(xls.GetBuilder()).UserColumnNamesPrefix())
    End Sub

    <Fact>
    Public Sub TextFile_WrittenAndReadThroughItsURI()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "DataURIHelperTests.txt")
        ' File.Delete does not throw on a missing file, so this clears leftovers from an earlier
        ' run, including the backup.
        IO.File.Delete(path)
        IO.File.Delete(path & ".bak")

        DataURIBuilder.WriteTextFile(New Uri(path).AbsoluteUri, "first")
        DataURIBuilder.WriteTextFile(path, "second")

        Assert.Equal("second", DataURIBuilder.ReadTextFile(path))
        ' The second write is expected to leave the earlier content in a ".bak" file beside it.
        Assert.Equal("first", IO.File.ReadAllText(path & ".bak"))
        ' Reading a file that does not exist gives Nothing rather than an exception.
        Assert.Null(DataURIBuilder.ReadTextFile(path & ".missing"))
    End Sub

    <Fact>
    Public Sub EncryptionBase_KeepsThePasswordOnlyEncrypted()
        Dim secret As New EncryptionBase()
        secret.Password = "Tr0ub4dor&3"

        ' The encrypted form must not contain the readable part of the password.
        Assert.DoesNotContain("Tr0ub4dor", secret.EncryptedPassword)
        ' A second instance given only the encrypted text must decrypt it back to the same
        ' password, and it reports a Quality of 100.
        Dim copy As New EncryptionBase() With {.EncryptedPassword = secret.EncryptedPassword}
        Assert.Equal("Tr0ub4dor&3", copy.Password)
        Assert.Equal(100, copy.Quality)
    End Sub

End Class
