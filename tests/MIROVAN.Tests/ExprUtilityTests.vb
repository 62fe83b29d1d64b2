Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.ExprEvalEngine.Parse
Imports System.Windows.Forms

''' <summary>
''' The expression engine's library functions, its web-page helpers, and the utility
''' library's classes, each through the call its callers make.
''' </summary>
Public Class ExprUtilityTests
    Inherits LicensedTest

    ''' <summary>
    ''' Builds a fresh Context after loading the default globals, so each expression sees only the
    ''' library names; Parse hands what it reads to the tree, so Evaluate must follow it, and the
    ''' tree's Errors are read only after Evaluate so that they include what evaluation reported.
    ''' </summary>
    Private Shared Function Run(ByVal expression As String, Optional ByRef errors As Errors = Nothing) As Object
        Context.LoadDefaultGlobals()
        Dim scope As New Context()
        scope.Clear()
        Dim tree As New TreeEvaluator(scope)
        Call New Parser(New TokenScanner()).Parse(expression, tree)
        Dim value As Object = tree.Evaluate()
        errors = tree.Errors
        Return value
    End Function

    <Fact>
    Public Sub Evaluate_ReachesTheFunctionLibraryClassesAndTheNamesTheListOffers()
        ' max takes any number of arguments, and mid counts from 1: mid("hello", 2, 3) starts at
        ' "e" and takes three letters, giving "ell".
        Assert.Equal(7, CInt(Run("max(3, 7, 2)")))
        Assert.Equal(5, CInt(Run("len(""hello"")")))
        Assert.Equal("ell", CStr(Run("mid(""hello"", 2, 3)")))
        Assert.Equal("March", CStr(Run("MonthName(3)")))
        ' The payment on 1000 at 0.01 per period over 12 periods is 1000 × 0.01 / (1 − 1.01^−12) ≈
        ' 88.85, and it comes back negative as money paid out.
        Assert.Equal(-88.85, CDbl(Run("Pmt(0.01, 12, 1000)")), 2)
        ' Rad turns 90 degrees into π/2 before Sin, so the result is 1 to nine places.
        Assert.Equal(1.0, CDbl(Run("Sin(Rad(90))")), 9)
        Assert.Equal("a-b", CStr(Run("SubStringBefore(""a-b=c"", ""="")")))
        ' GetNumbers keeps each run of digits and joins the runs with one space, so "x12 y7" gives
        ' "12 7".
        Assert.Equal("12 7", CStr(Run("GetNumbers(""x12 y7"")")))
        ' Both spellings of mid are checked as keys of Functions.Defaults; XPath is in the list
        ' but is skipped by the key check.
        For Each name As String In New String() {"max", "len", "mid", "Mid", "Pmt", "Sin", "XPath", "MonthName"}
            If name <> "XPath" Then Assert.True(Functions.Defaults.ContainsKey(name), name)
        Next
    End Sub

    <Fact>
    Public Sub FunctionLibrary_StringTrigXmlAndFinanceBodiesComputeTheirValues()
        Assert.Equal("he", [Function].String.Left(New Object() {"hello", 2}))
        Assert.Equal("lo", [Function].String.Right(New Object() {"hello", 2}))
        Assert.Equal("a b", [Function].String.Trim(New Object() {"  a b  "}))
        Assert.Equal(3, [Function].String.WordCount(New Object() {"one two  three"}))
        Assert.Equal("b", [Function].String.ListItem(New Object() {"a,b,c", 2}))
        ' An item number past the end of the list gives an empty string rather than an error.
        Assert.Equal("", [Function].String.ListItem(New Object() {"a,b,c", 9}))
        ' 1536 bytes is 1.5 × 1024, so sizes are scaled by 1024 per unit.
        Assert.Equal("1.5 KB", [Function].String.FormatFileSize(1536L))
        ' Only A and C are capitals in "AbC", giving 2.
        Assert.Equal(2, [Function].String.UpperCount("AbC"))
        Assert.Equal(1.0, [Function].Trigonometric.Cos(0.0), 9)
        Assert.Equal(180.0, CDbl([Function].Trigonometric.Deg(New Object() {Math.PI})), 9)
        ' A node-set XPath joins the nodes' text with a line feed; an XPath that yields a number,
        ' such as count(), comes back as its text.
        Assert.Equal("1" & vbLf & "2", [Function].XML.XPath("<r><i>1</i><i>2</i></r>", "/r/i"))
        Assert.Equal("2", [Function].XML.XPath("<r><i>1</i><i>2</i></r>", "count(/r/i)"))
        ' The header is taken from the first row's child names; the second row has no b, so its
        ' line ends "3," with an empty cell, and every line, the last included, ends with CRLF.
        Assert.Equal("a,b" & vbCrLf & "1,2" & vbCrLf & "3," & vbCrLf, CStr([Function].XML.XMLToCSV(New Object() {"<t><row><a>1</a><b>2</b></row><row><a>3</a></row></t>"})))
        ' A single child element becomes a plain property and not an array.
        Assert.Equal("{""r"":{""i"":""1""}}", CStr([Function].XML.XMLToJSon(New Object() {"<r><i>1</i></r>"})))
        ' Straight-line depreciation is (cost − salvage) / life: (5000 − 0) / 5 = 1000.
        Assert.Equal(1000.0, CDbl([Function].Finance.SLN(New Object() {5000, 0, 5})), 6)
        Assert.Equal("February", CStr([Function].Date.MonthName(New Object() {New Date(2024, 2, 29)})))
    End Sub

    <Fact>
    Public Sub DataWebSpider_GetsBodyTitleAndLinksOfAPage()
        ' The page mixes double- and single-quoted href values and has a CRLF inside the body, so
        ' both quote styles and the line-break handling are exercised.
        Dim html As String = "<html><head><title>Sales Q1</title></head><body><p>Total</p>" & vbCrLf & "<a href=""a.html"">A</a><a href='b.html'>B</a></body></html>"
        Assert.Equal("Sales Q1", DataWebSpider.GetTitle(html))
        ' GetBody drops every tag but keeps the title's text, which runs straight into "Total";
        ' the CRLF comes out as a single line feed.
        Assert.Equal("Sales Q1Total" & vbLf & "AB", DataWebSpider.GetBody(html))
        Assert.Equal(New String() {"a.html", "b.html"}, DataWebSpider.ExtractLinks(html).ToArray())
        ' An empty page gives an empty body and does not throw.
        Assert.Equal("", DataWebSpider.GetBody(""))
    End Sub

    <Fact>
    Public Sub DataCSV_ReadsHeaderCellsInTheQualifier()
        Dim csv As New DataCSV()
        ' The quoted header "Last, First" stays one column despite its comma; the trailing line
        ' feed adds no empty row, so the row count is 2, and cells are kept as strings such as
        ' "41".
        csv.Load("""Name"",""Last, First"",Age" & vbLf & "Ann,Lee,30" & vbLf & "Bob,Ray,41" & vbLf, ","c, """"c, True)
        Assert.Equal(New String() {"Name", "Last, First", "Age"}, csv.DataTable.Columns.Cast(Of Data.DataColumn)().Select(Function(c) c.ColumnName).ToArray())
        Assert.Equal(2, csv.RowCount)
        Assert.Equal("41", csv.DataTable.Rows(1)("Age"))

        ' Its own CSV (every entry in the qualifier) reads back.
        Dim back As New DataCSV()
        ' Every cell is qualified and lines end with CRLF; the qualifiers are stripped from both
        ' header and data.
        back.Load("""Name"",""Age""" & vbCrLf & """Ann"",""30""" & vbCrLf, ","c, """"c, True)
        Assert.Equal("Ann", back.DataTable.Rows(0)("Name"))
        Assert.Equal("30", back.DataTable.Rows(0)("Age"))
    End Sub

    Private Shared Function TempFolder() As String
        ' A GUID in "N" form gives each call its own folder, so tests running side by side never
        ' share files.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "exprutility-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(folder)
        Return folder
    End Function

    <Fact>
    Public Sub FileCompression_ZipsAndExtractsFilesAndGzipsOne()
        Dim folder As String = TempFolder()
        Dim a As String = IO.Path.Combine(folder, "a.txt")
        Dim b As String = IO.Path.Combine(folder, "b.txt")
        IO.File.WriteAllText(a, "alpha")
        IO.File.WriteAllText(b, "beta beta")
        Dim zip As String = IO.Path.Combine(folder, "both.zip")
        ' The archive path comes first, followed by the files to put in it.
        MIROVAN.UtilityLibrary.FileCompression.ZipFiles(zip, a, b)
        Dim target As String = IO.Path.Combine(folder, "out")
        ' ExtractFiles returns a disposable object, which is disposed at once so that the
        ' extracted files can then be read; each file lands in the target under its own name.
        MIROVAN.UtilityLibrary.FileCompression.ExtractFiles(zip, target).Dispose()
        Assert.Equal("alpha", IO.File.ReadAllText(IO.Path.Combine(target, "a.txt")))
        Assert.Equal("beta beta", IO.File.ReadAllText(IO.Path.Combine(target, "b.txt")))
        ' Compress writes the file's path plus ".gz" next to it; the original is then deleted so
        ' that Decompress has to recreate it from the archive.
        MIROVAN.UtilityLibrary.FileCompression.Compress(New IO.FileInfo(b))
        IO.File.Delete(b)
        MIROVAN.UtilityLibrary.FileCompression.Decompress(New IO.FileInfo(b & ".gz"))
        Assert.Equal("beta beta", IO.File.ReadAllText(b))
        ' A missing archive surfaces as FileNotFoundException.
        Assert.Throws(Of IO.FileNotFoundException)(Sub() MIROVAN.UtilityLibrary.FileCompression.ExtractFiles(IO.Path.Combine(folder, "none.zip"), target))
    End Sub

    <Fact>
    Public Sub RtfWriter_WritesADocumentWithFormattingAndEscapedText()
        ' StartDoc begins the document with font table entry f0 for Arial; SetFont adds Courier
        ' New as f1 and switches to it.
        Dim writer As New MIROVAN.UtilityLibrary.RtfWriter()
        writer.StartDoc()
        writer.SetBold()
        writer.WriteDoc("Hello")
        writer.SetBold(False)
        writer.SetFont("Courier New")
        writer.WriteDoc("a {b} \ c")
        Dim rtf As String = writer.EndDoc()
        ' Each WriteDoc ends its text with \par and CRLF; braces and backslashes are escaped;
        ' SetBold(False) writes \b0; EndDoc closes the group.
        Assert.Equal("{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}{\f1 Courier New;}}\fs20 \b Hello\par" & vbCrLf & "\b0 \f1 a \{b\} \\ c\par" & vbCrLf & "}", rtf)
        ' Each CRLF becomes \par followed by CRLF, and the last line has no \par before the
        ' closing brace.
        Assert.Equal("{\rtf1\ansi\deff0{\fonttbl{\f0 Arial;}}\fs20 line1\par" & vbCrLf & "line2}", writer.GetRTFFromTXT("line1" & vbCrLf & "line2"))
        Dim box As New RichTextBox()
        box.Rtf = rtf
        ' Loading the writer's output into a RichTextBox reads the text back unescaped; the
        ' trailing \par leaves a final line feed, which is trimmed off.
        Assert.Equal("Hello" & vbLf & "a {b} \ c", box.Text.TrimEnd(ControlChars.Lf))
    End Sub

    <Fact>
    Public Sub TextDifference_ReportsTheLinesKeptDeletedAndAdded()
        Dim folder As String = TempFolder()
        Dim left As String = IO.Path.Combine(folder, "left.txt")
        Dim right As String = IO.Path.Combine(folder, "right.txt")
        IO.File.WriteAllLines(left, New String() {"one", "two", "three"})
        IO.File.WriteAllLines(right, New String() {"one", "TWO", "four", "three"})
        Dim diff As New MIROVAN.UtilityLibrary.TextDifference()
        ' The default comparison ignores case, so "two" matches "TWO" and only "four" is reported
        ' as added.
        Assert.Equal(New Object() {"  one", "  two", "+ four", "  three"}, diff.CompareFiles(left, right).ToArray())
        ' A binary comparison makes "two" and "TWO" differ, so the line is reported as deleted and
        ' then added.
        Assert.Equal(New Object() {"  one", "- two", "+ TWO", "+ four", "  three"}, diff.CompareFiles(left, right, CompareMethod.Binary).ToArray())
        ' DiffReport returns the report of the last comparison made.
        Assert.Equal(New Object() {"  one", "- two", "+ TWO", "+ four", "  three"}, diff.DiffReport().ToArray())
        ' A missing second file throws FileNotFoundException.
        Assert.Throws(Of IO.FileNotFoundException)(Function() diff.CompareFiles(left, IO.Path.Combine(folder, "none.txt")))
    End Sub

    <Fact>
    Public Sub StringFunctions_FixPadTrimMatchAndParse()
        ' FixLength pads with spaces up to the length, or cuts down to it.
        Assert.Equal("abc  ", MIROVAN.UtilityLibrary.StringFunctions.FixLength("abc", 5))
        Assert.Equal("ab", MIROVAN.UtilityLibrary.StringFunctions.FixLength("abc", 2))
        Assert.True(MIROVAN.UtilityLibrary.StringFunctions.StrLike("abc", "a*"))
        Assert.False(MIROVAN.UtilityLibrary.StringFunctions.StrLike("abc", "b*"))
        ' TrimComplete trims the ends and turns each run of spaces and tabs inside into one space.
        Assert.Equal("a b", MIROVAN.UtilityLibrary.StringFunctions.TrimComplete("  a  " & vbTab & " b  "))
        Assert.Equal("007", MIROVAN.UtilityLibrary.StringFunctions.PadTrim("7", 3, "0", 1))
        Assert.True(MIROVAN.UtilityLibrary.StringFunctions.StrEquals("ABC", "abc"))
        Assert.False(MIROVAN.UtilityLibrary.StringFunctions.StrEquals("ABC", "abc", CompareMethod.Binary))
        ' Everything from the first null character on is dropped.
        Assert.Equal("ab", MIROVAN.UtilityLibrary.StringFunctions.StripNulls("ab" & ControlChars.NullChar & "cd"))
        ' A dash is put after every two characters but not at the end: "123456" becomes
        ' "12-34-56".
        Assert.Equal("12-34-56", MIROVAN.UtilityLibrary.StringFunctions.InsertCharIntoString("123456", "-", 2))
        ' The leading "ab" is removed again and again, so "ababx" leaves "x".
        Assert.Equal("x", MIROVAN.UtilityLibrary.StringFunctions.LTrimChop("ababx", "ab"))
        Dim functions As New MIROVAN.UtilityLibrary.StringFunctions()
        Dim query = functions.ParseQueryString(New Uri("http://example.org/a?name=Ann&x=1%202"))
        Assert.Equal("Ann", query("name"))
        ' Values are URL-decoded, so "%20" reads back as a space.
        Assert.Equal("1 2", query("x"))
        ' The position is 1-based: the commas in "a,b,c,d" are at positions 2 and 4, so the second
        ' gives 4; asking for a third comma in "a,b" gives 0.
        Assert.Equal(4, functions.NthIndexOf("a,b,c,d", ",", 2))
        Assert.Equal(0, functions.NthIndexOf("a,b", ",", 3))
    End Sub

    <Fact>
    Public Sub XSLTransformer_TransformsAndReportsABadStylesheetAsXmlError()
        ' With method="text" the output has no XML declaration, so the result is just each value
        ' followed by a semicolon.
        Dim xslt As String = "<xsl:stylesheet version=""1.0"" xmlns:xsl=""http://www.w3.org/1999/XSL/Transform""><xsl:output method=""text""/><xsl:template match=""/""><xsl:for-each select=""r/i""><xsl:value-of select="".""/>;</xsl:for-each></xsl:template></xsl:stylesheet>"
        Assert.Equal("1;2;", New MIROVAN.UtilityLibrary.XSLTransformer("<r><i>1</i><i>2</i></r>", xslt).Transform())
        ' A stylesheet that is not well-formed XML throws XmlException when Transform is called.
        Assert.Throws(Of Xml.XmlException)(Function() New MIROVAN.UtilityLibrary.XSLTransformer("<r/>", "<nope").Transform())
    End Sub

    <Fact>
    Public Sub WordWrapAndTextToHtml_BreakLinesAndEscapeMarkup()
        ' Lines break at spaces within a width of 10; "jumps over" is exactly 10 characters, so it
        ' stays on one line.
        Assert.Equal("The quick" & vbCrLf & "brown fox" & vbCrLf & "jumps over" & vbCrLf & "the lazy" & vbCrLf & "dog.", MIROVAN.UtilityLibrary.WordWrapper.Wrap("The quick brown fox jumps over the lazy dog.", 10))
        ' A word longer than the width is cut into pieces of the width joined by the given break;
        ' the rest, "ij x", fits in 4 and stays whole.
        Assert.Equal("abcd|efgh|ij x", MIROVAN.UtilityLibrary.WordWrapper.Wrap("abcdefghij x", 4, "|"))
        ' Each line becomes a paragraph whose id is the offset where the line starts: "a < b" is 5
        ' characters plus a 2-character CRLF, so the second line starts at 7; "<" is escaped as
        ' &lt;.
        Assert.Equal("<p id=""p0"">a &lt; b</p>" & Environment.NewLine & "<p id=""p7"">second line</p>" & Environment.NewLine, New MIROVAN.UtilityLibrary.TextToHTML().ToHtml("a < b" & vbCrLf & "second line"))
    End Sub

    <Fact>
    Public Sub Downloader_GetsTextOverHttpAndChecksUrls()
        ' Binding port 0 lets the system pick a free port; the probe is stopped so that
        ' HttpListener can take the same port.
        Dim port As Integer = 0
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        port = DirectCast(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim prefix As String = "http://127.0.0.1:" & port & "/"
        Using listener As New Net.HttpListener()
            listener.Prefixes.Add(prefix)
            listener.Start()
            Dim serving As Threading.Tasks.Task = Threading.Tasks.Task.Run(Sub()
                                                                               ' GetContext throws once the listener stops, and the
                                                                               ' loop leaves on that exception.
                                                                               Do While listener.IsListening
                                                                                   Dim context As Net.HttpListenerContext
                                                                                   Try
                                                                                       context = listener.GetContext()
                                                                                   Catch
                                                                                       Exit Do
                                                                                   End Try
                                                                                   If context.Request.Url.AbsolutePath = "/feed.xml" Then
                                                                                       ' The body is sent as UTF-8 and labelled so in the
                                                                                       ' header, so the é reads back unchanged only if the
                                                                                       ' charset is honoured.
                                                                                       Dim body() As Byte = Text.Encoding.UTF8.GetBytes("<rss><item>Q1 é</item></rss>")
                                                                                       context.Response.ContentType = "text/xml; charset=utf-8"
                                                                                       context.Response.OutputStream.Write(body, 0, body.Length)
                                                                                   Else
                                                                                       context.Response.StatusCode = 404
                                                                                   End If
                                                                                   context.Response.Close()
                                                                               Loop
                                                                           End Sub)
            Dim downloader As New MIROVAN.UtilityLibrary.Downloader()
            Assert.Equal("<rss><item>Q1 é</item></rss>", downloader.GetString(prefix & "feed.xml"))
            Assert.Equal("<rss><item>Q1 é</item></rss>", downloader.LoadXML(New Uri(prefix & "feed.xml"), "test", False))
            ' After these calls return, no download is still reported as running.
            Assert.False(downloader.IsDownloading)
            Assert.True(downloader.CheckURL(prefix & "feed.xml"))
            ' A 404 reply makes CheckURL return False, and a malformed address also gives False
            ' without throwing.
            Assert.False(downloader.CheckURL(prefix & "missing.xml"))
            Assert.False(downloader.CheckURL("nota url"))
            listener.Stop()
        End Using
    End Sub

    <Fact>
    Public Sub InetTransfer_DownloadsTheBodyAsItIsFromAnAddressString()
        ' The free port is found the same way as in the Downloader test above.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim prefix As String = "http://127.0.0.1:" & DirectCast(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        probe.Stop()
        ' "a+b %20" checks that the body is returned as-is, with neither plus nor percent codes
        ' decoded.
        Dim body() As Byte = Text.Encoding.UTF8.GetBytes("a+b %20")
        Using listener As New Net.HttpListener()
            listener.Prefixes.Add(prefix)
            listener.Start()
            Threading.Tasks.Task.Run(Sub()
                                         Do While listener.IsListening
                                             Try
                                                 Dim context As Net.HttpListenerContext = listener.GetContext()
                                                 context.Response.OutputStream.Write(body, 0, body.Length)
                                                 context.Response.Close()
                                             Catch
                                                 Exit Do
                                             End Try
                                         Loop
                                     End Sub)
            Dim transfer As New MIROVAN.UtilityLibrary.InetTransfer()
            ' GetTempFileName creates an empty file, which DownloadFile then overwrites with the
            ' body.
            Dim file As String = IO.Path.GetTempFileName()
            Assert.Equal("a+b %20", transfer.DownloadString(prefix & "data.txt"))
            transfer.DownloadFile(prefix & "data.txt", file)
            Assert.Equal(body, IO.File.ReadAllBytes(file))
            Assert.True(transfer.IsCompleted)
            IO.File.Delete(file)
            listener.Stop()
        End Using
    End Sub

    <Fact>
    Public Sub DataEncryption_PasswordFromTheStoreEncryptsTheEnginesText()
        ' The store password is shared state, so it is saved and put back in Finally for the tests
        ' that follow.
        Dim kept As String = MIROVAN.UtilityLibrary.DataEncryption.DataEncryptionStorePassword
        Try
            MIROVAN.UtilityLibrary.DataEncryption.DataEncryptionStorePassword = "store secret"
            Assert.Equal("store secret", MIROVAN.UtilityLibrary.DataEncryption.GetPassword())
            Dim secret As String = MIROVAN.UtilityLibrary.StringEncryption.AES_Encrypt("Server=db;Pwd=1", MIROVAN.UtilityLibrary.DataEncryption.GetPassword())
            Assert.Equal("Server=db;Pwd=1", MIROVAN.UtilityLibrary.StringEncryption.AES_Decrypt(secret, "store secret"))
            ' Decrypting with the wrong password gives an empty string rather than an exception.
            Assert.Equal("", MIROVAN.UtilityLibrary.StringEncryption.AES_Decrypt(secret, "other"))
        Finally
            MIROVAN.UtilityLibrary.DataEncryption.DataEncryptionStorePassword = kept
        End Try
    End Sub

    <Fact>
    Public Sub DataEncryption_ChangedReachesTheHandlersOfTheType()
        Dim told As Integer = 0
        ' Changed is an event of the type rather than of an instance, so the handler is removed in
        ' Finally to stop it from reaching other tests.
        Dim handler As MIROVAN.UtilityLibrary.EncryptionBase.ChangedEventHandler = Sub(sender, e) told += 1
        AddHandler MIROVAN.UtilityLibrary.DataEncryption.Changed, handler
        Try
            Dim encryption As New MIROVAN.UtilityLibrary.DataEncryption With {.Password = "Abc123!xyz"}
            encryption.OnChanged()
            Assert.Equal(1, told)
            ' Clear raises Changed as well, which brings the count to 2.
            encryption.Clear()
            Assert.Equal(2, told)
        Finally
            RemoveHandler MIROVAN.UtilityLibrary.DataEncryption.Changed, handler
        End Try
    End Sub

    <Fact>
    Public Sub EngineClassBase_CopyPropertiesMarksTheCopyAsAskedAndLeavesTheSource()
        Dim source As New MIROVAN.UtilityLibrary.TextCleaner With {.Name = "Trim names"}
        Dim sourceDirty As Integer = 0
        AddHandler source.Dirty, Sub() sourceDirty += 1
        Dim target As MIROVAN.UtilityLibrary.EngineClassBase = New MIROVAN.UtilityLibrary.TextCleaner()
        ' Passing True marks the target dirty; the source stays clean and raises no Dirty event.
        source.CopyProperties(target, True)
        Assert.Equal("Trim names", DirectCast(target, MIROVAN.UtilityLibrary.TextCleaner).Name)
        Assert.True(target.IsDirty)
        Assert.False(source.IsDirty)
        Assert.Equal(0, sourceDirty)
        ' The overload without a target returns a new copy, which is not dirty when False is
        ' passed.
        Assert.False(source.CopyProperties(False).IsDirty)
    End Sub

    <Fact>
    Public Sub ParseURL_QueryStringIsThePartAfterTheQuestionMark()
        ' The fragment "#top" is not part of the query string.
        Assert.Equal("id=7&name=a", New MIROVAN.UtilityLibrary.ParseURL With {.Uri = "http://example.com/report.aspx?id=7&name=a#top"}.QueryString)
        ' An address with no "?" gives an empty query string.
        Assert.Equal("", New MIROVAN.UtilityLibrary.ParseURL With {.Uri = "http://example.com/report.aspx"}.QueryString)
    End Sub

    <Fact>
    Public Sub UtilityExpressionEvaluator_JoinsTextWithAmpersand()
        Dim evaluator As New MIROVAN.UtilityLibrary.ExpressionEvaluator()
        ' & joins strings; in "1+2*3" multiplication binds tighter, giving 1 + 6 = 7 as a number.
        Assert.Equal("abcd", evaluator.Evaluate("""ab"" & ""cd"""))
        Assert.Equal(7.0, CDbl(evaluator.Evaluate("1+2*3")))
        ' An expression that ends after an operator throws ParserException.
        Assert.Throws(Of MIROVAN.UtilityLibrary.ExpressionEvaluator.ParserException)(Function() evaluator.Evaluate("1 +"))
    End Sub

    <Fact>
    Public Sub PasswordCheck_ComplexNeedsLettersNumbersSpecialCharactersAndLength()
        ' "Summer-2024" has letters, digits, a special character and 11 characters in all.
        Assert.True(MIROVAN.UtilityLibrary.PasswordCheck.IsPasswordComplex("Summer-2024"))
        Assert.False(MIROVAN.UtilityLibrary.PasswordCheck.IsPasswordComplex(""))
        ' "summer2024" has no special character, "Summer-!" has no digit, and "Sum-24" has every
        ' kind but is too short at 6 characters.
        Assert.False(MIROVAN.UtilityLibrary.PasswordCheck.IsPasswordComplex("summer2024"))
        Assert.False(MIROVAN.UtilityLibrary.PasswordCheck.IsPasswordComplex("Summer-!"))
        Assert.False(MIROVAN.UtilityLibrary.PasswordCheck.IsPasswordComplex("Sum-24"))
    End Sub

End Class
