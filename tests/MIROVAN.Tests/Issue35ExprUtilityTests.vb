Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.ExprEvalEngine.Parse
Imports System.Windows.Forms

''' <summary>
''' Issue 35: the expression engine's library functions, its web-page helpers, and the utility
''' library's jobs, each through the call its callers make.
''' </summary>
Public Class Issue35ExprUtilityTests
    Inherits LicensedTest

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
        Assert.Equal(7, CInt(Run("max(3, 7, 2)")))
        Assert.Equal(5, CInt(Run("len(""hello"")")))
        Assert.Equal("ell", CStr(Run("mid(""hello"", 2, 3)")))
        Assert.Equal("March", CStr(Run("MonthName(3)")))
        Assert.Equal(-88.85, CDbl(Run("Pmt(0.01, 12, 1000)")), 2)
        Assert.Equal(1.0, CDbl(Run("Sin(Rad(90))")), 9)
        Assert.Equal("a-b", CStr(Run("SubStringBefore(""a-b=c"", ""="")")))
        Assert.Equal("12 7", CStr(Run("GetNumbers(""x12 y7"")")))
        For Each name As String In New String() {"max", "len", "mid", "Mid", "Pmt", "Sin", "XPath", "MonthName"}
            If name <> "XPath" Then Assert.True(Functions.Defaults.ContainsKey(name), name)
        Next
        Dim errors As Errors = Nothing
        Assert.Null(Run("nosuchfn(1)", errors))
        Assert.Equal([Error].ErrorEnum.Fuction_Not_Defined, errors.First().Code)
    End Sub

    <Fact>
    Public Sub FunctionLibrary_StringTrigXmlAndFinanceBodiesComputeTheirValues()
        Assert.Equal("he", [Function].String.Left(New Object() {"hello", 2}))
        Assert.Equal("lo", [Function].String.Right(New Object() {"hello", 2}))
        Assert.Equal("a b", [Function].String.Trim(New Object() {"  a b  "}))
        Assert.Equal(3, [Function].String.WordCount(New Object() {"one two  three"}))
        Assert.Equal("b", [Function].String.ListItem(New Object() {"a,b,c", 2}))
        Assert.Equal("", [Function].String.ListItem(New Object() {"a,b,c", 9}))
        Assert.Equal("1.5 KB", [Function].String.FormatFileSize(1536L))
        Assert.Equal(2, [Function].String.UpperCount("AbC"))
        Assert.Equal(1.0, [Function].Trigonometric.Cos(0.0), 9)
        Assert.Equal(180.0, CDbl([Function].Trigonometric.Deg(New Object() {Math.PI})), 9)
        Assert.Equal("1" & vbLf & "2", [Function].XML.XPath("<r><i>1</i><i>2</i></r>", "/r/i"))
        Assert.Equal("2", [Function].XML.XPath("<r><i>1</i><i>2</i></r>", "count(/r/i)"))
        Assert.Equal("a,b" & vbCrLf & "1,2" & vbCrLf & "3," & vbCrLf, CStr([Function].XML.XMLToCSV(New Object() {"<t><row><a>1</a><b>2</b></row><row><a>3</a></row></t>"})))
        Assert.Equal("{""r"":{""i"":""1""}}", CStr([Function].XML.XMLToJSon(New Object() {"<r><i>1</i></r>"})))
        Assert.Equal(1000.0, CDbl([Function].Finance.SLN(New Object() {5000, 0, 5})), 6)
        Assert.Equal("February", CStr([Function].Date.MonthName(New Object() {New Date(2024, 2, 29)})))
    End Sub

    <Fact>
    Public Sub XQueryDesigner_InsertFunctionPutsThePickedFunctionIntoTheCommandText()
        Using designer As New MIROVAN.DataAssetDesigner.XQueryDesignerForm()
            designer.Show()
            Dim commandText As Control = designer.Controls.Find("txtCommandText", True).First()
            commandText.Text = "x := "
            Dim menu As ToolStripMenuItem = DirectCast(GetType(MIROVAN.DataAssetDesigner.XQueryDesignerForm).GetField("_InsertFunctionToolStripMenuItem", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(designer), ToolStripMenuItem)
            Dim offered As Integer = 0
            Dim timer As New Timer() With {.Interval = 50}
            AddHandler timer.Tick, Sub()
                                       Dim dialog As Form = Application.OpenForms.OfType(Of MIROVAN.DataAssetDesigner.InsertFunctionForm)().FirstOrDefault()
                                       If dialog Is Nothing Then Return
                                       timer.Stop()
                                       Dim list As MIROVAN.EnhControls.EnhListView = DirectCast(dialog.Controls.Find("lsvItems", True).First(), MIROVAN.EnhControls.EnhListView)
                                       offered = list.Items.Count
                                       list.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = "mid").Selected = True
                                       DirectCast(DirectCast(dialog.Controls.Find("_toolStrip", True).First(), ToolStrip).Items("btnInsert"), ToolStripButton).PerformClick()
                                   End Sub
            timer.Start()
            menu.PerformClick()
            timer.Dispose()
            Assert.Equal(Functions.Defaults.Count, offered)
            Assert.Equal("x := mid", commandText.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DataWebSpider_GetsBodyTitleAndLinksOfAPage()
        Dim html As String = "<html><head><title>Sales Q1</title></head><body><p>Total</p>" & vbCrLf & "<a href=""a.html"">A</a><a href='b.html'>B</a></body></html>"
        Assert.Equal("Sales Q1", DataWebSpider.GetTitle(html))
        Assert.Equal("Sales Q1Total" & vbLf & "AB", DataWebSpider.GetBody(html))
        Assert.Equal(New String() {"a.html", "b.html"}, DataWebSpider.ExtractLinks(html).ToArray())
        Assert.Equal("", DataWebSpider.GetBody(""))
    End Sub

    <Fact>
    Public Sub UtilityExpressionEvaluator_JoinsTextWithAmpersand()
        Dim evaluator As New MIROVAN.UtilityLibrary.ExpressionEvaluator()
        Assert.Equal("abcd", evaluator.Evaluate("""ab"" & ""cd"""))
        Assert.Equal(7.0, CDbl(evaluator.Evaluate("1+2*3")))
        Assert.Throws(Of MIROVAN.UtilityLibrary.ExpressionEvaluator.ParserException)(Function() evaluator.Evaluate("1 +"))
    End Sub

End Class
