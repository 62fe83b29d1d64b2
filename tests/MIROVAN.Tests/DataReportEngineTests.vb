Imports System.Xml
Imports System.Xml.XPath
Imports MIROVAN.DataReportEngine

Public Class DataReportEngineTests
    Inherits LicensedTest

    Private Shared Function ReportData() As XPathNavigator
        Dim doc As New XmlDocument()
        doc.LoadXml("<report><row region=""North""><amount>15</amount></row><row region=""South""><amount>3</amount></row></report>")
        Return doc.CreateNavigator()
    End Function

    ''' <summary>
    ''' A report field read from the report's XML data: a node-set yields its first node's
    ''' inner XML.
    ''' </summary>
    <Fact>
    Public Sub XPathEvaluate_ReadsFieldOfSelectedDataRow()
        Dim result As String = XPath.Evaluate(XPathExpression.Compile("/report/row[@region='South']"), ReportData())
        Assert.Equal("<amount>3</amount>", result)
    End Sub

    ''' <summary>
    ''' An expression with a scalar result comes back as its text; an empty node-set as "".
    ''' </summary>
    <Fact>
    Public Sub XPathEvaluate_GivesScalarTextAndEmptyForNoMatch()
        Assert.Equal("2", XPath.Evaluate(XPathExpression.Compile("count(/report/row)"), ReportData()))
        Assert.Equal("", XPath.Evaluate(XPathExpression.Compile("/report/row[@region='East']"), ReportData()))
    End Sub

    ''' <summary>
    ''' A report version typed in the property grid with fewer than four parts takes the parts
    ''' given, in order, and the rest as 0.
    ''' </summary>
    <Fact>
    Public Sub FileVersion_TypedWithFewerPartsTakesThoseGiven()
        Dim converter As ComponentModel.TypeConverter = ComponentModel.TypeDescriptor.GetConverter(GetType(FileVersion))
        Dim typed As FileVersion = CType(converter.ConvertFrom("1.2"), FileVersion)
        Assert.Equal("1", typed.Version)
        Assert.Equal("2", typed.Major)
        Assert.Equal("0", typed.Minor)
        Assert.Equal("1.2.0.0", converter.ConvertToString(typed))
        Assert.Equal("3.0.0.0", converter.ConvertToString(converter.ConvertFrom("3")))
        Assert.Equal("1.2.3.4", converter.ConvertToString(converter.ConvertFrom("1.2.3.4")))
    End Sub

    ''' <summary>
    ''' The grid's editor service: the drop-down closes at once.
    ''' </summary>
    Private Class DropDownService
        Implements IServiceProvider, Windows.Forms.Design.IWindowsFormsEditorService
        Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
            Return Me
        End Function
        Public Sub CloseDropDown() Implements Windows.Forms.Design.IWindowsFormsEditorService.CloseDropDown
        End Sub
        Public Sub DropDownControl(ByVal control As Windows.Forms.Control) Implements Windows.Forms.Design.IWindowsFormsEditorService.DropDownControl
        End Sub
        Public Function ShowDialog(ByVal dialog As Windows.Forms.Form) As Windows.Forms.DialogResult Implements Windows.Forms.Design.IWindowsFormsEditorService.ShowDialog
            Return Windows.Forms.DialogResult.None
        End Function
    End Class

    ''' <summary>
    ''' A version part's up/down drop-down opens on a part over 100 too, and gives it back.
    ''' </summary>
    <Fact>
    Public Sub FileVersion_PartEditorOpensOnAPartOver100()
        Assert.Equal("2024", New UpDownValueEditor().EditValue(Nothing, New DropDownService(), "2024"))
    End Sub

    Private Shared Function SalesData() As DataSet
        Dim sales As New DataTable("Sales")
        sales.Columns.Add("Region", GetType(String))
        sales.Columns.Add("Amount", GetType(Integer))
        For Each row In {New Object() {"North", 15}, New Object() {"South", 3}, New Object() {"East", 40}, New Object() {"West", 9}}
            sales.Rows.Add(row)
        Next
        Dim data As New DataSet()
        data.Tables.Add(sales)
        Return data
    End Function

    ''' <summary>
    ''' A report's data set filter picks its table from the data, then filters, sorts and limits
    ''' the rows the report shows.
    ''' </summary>
    <Fact>
    Public Sub DataSetFilter_FiltersSortsAndLimitsTheReportTable()
        Dim filter As New DataSetFilter With {.TableName = "Sales", .SelectFilter = "Amount > 5", .SortOrder = "Amount DESC", .RowLimit = 2}

        Dim shown As DataTable = filter.GetDataTable(SalesData())

        Assert.Equal({"East", "North"}, shown.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("Region"))).ToArray())
    End Sub

    ''' <summary>
    ''' A row limit of -1 stands for no rows at all; 0 for no limit.
    ''' </summary>
    <Fact>
    Public Sub DataSetFilter_RowLimitMinusOneShowsNoRows()
        Dim filter As New DataSetFilter With {.TableName = "Sales", .RowLimit = -1}
        Assert.Equal(0, filter.GetDataTable(SalesData()).Rows.Count)

        filter.RowLimit = 0
        Assert.Equal(4, filter.GetDataTable(SalesData()).Rows.Count)
    End Sub

    ''' <summary>
    ''' Text turned into HTML keeps its lines apart: each line ends with the report's line break.
    ''' </summary>
    <Fact>
    Public Sub TextToHTML_EndsEachLineWithALineBreak()
        Assert.Equal("Harbour open<br />Gate 4 closed<br />", New MIROVAN.DataReportEngine.TextToHTML().ToHtml("Harbour open" & vbCrLf & "Gate 4 closed"))
    End Sub

    ''' <summary>
    ''' The text's own characters stay text in the HTML: an ampersand or angle bracket in it is
    ''' encoded, not taken as markup.
    ''' </summary>
    <Fact>
    Public Sub TextToHTML_EncodesTheCharactersOfTheText()
        Assert.Equal("Fish &amp; Chips &lt;fresh&gt;<br />", New MIROVAN.DataReportEngine.TextToHTML().ToHtml("Fish & Chips <fresh>"))
    End Sub

    ''' <summary>
    ''' A download from a server that takes the connection but never answers ends after the
    ''' transfer's time out, with no text and TimeOut set.
    ''' </summary>
    <Fact>
    Public Sub InetTransfer_EndsAfterItsTimeOutWhenTheServerNeverAnswers()
        Dim listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        listener.Start()
        Try
            Dim transfer As New MIROVAN.DataReportEngine.InetTransfer() With {.AsyncTimeOut = 1}
            Dim address As String = "http://127.0.0.1:" & DirectCast(listener.LocalEndpoint, Net.IPEndPoint).Port & "/data.txt"
            Dim download As Threading.Tasks.Task(Of String) = Threading.Tasks.Task.Run(Function() transfer.DownloadString(address))
            Assert.True(download.Wait(20000))
            Assert.Equal("", download.Result)
            Assert.True(transfer.TimeOut)
        Finally
            listener.Stop()
        End Try
    End Sub

    ''' <summary>
    ''' A file property whose save dialog does not ask before overwriting.
    ''' </summary>
    Private Class SaveTarget
        <SaveFile(False), FileDialogFilter("Text files|*.txt")>
        Public Property Target As String = ""
    End Class

    ''' <summary>
    ''' The property grid's context for the editor: the property edited on its object.
    ''' </summary>
    Private Class PropertyContext
        Implements ComponentModel.ITypeDescriptorContext
        Private ReadOnly _instance As Object
        Private ReadOnly _property As ComponentModel.PropertyDescriptor
        Public Sub New(ByVal instance As Object, ByVal name As String)
            _instance = instance
            _property = ComponentModel.TypeDescriptor.GetProperties(instance)(name)
        End Sub
        Public ReadOnly Property Container As ComponentModel.IContainer Implements ComponentModel.ITypeDescriptorContext.Container
        Public ReadOnly Property Instance As Object Implements ComponentModel.ITypeDescriptorContext.Instance
            Get
                Return _instance
            End Get
        End Property
        Public ReadOnly Property PropertyDescriptor As ComponentModel.PropertyDescriptor Implements ComponentModel.ITypeDescriptorContext.PropertyDescriptor
            Get
                Return _property
            End Get
        End Property
        Public Sub OnComponentChanged() Implements ComponentModel.ITypeDescriptorContext.OnComponentChanged
        End Sub
        Public Function OnComponentChanging() As Boolean Implements ComponentModel.ITypeDescriptorContext.OnComponentChanging
            Return True
        End Function
        Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
            Return Nothing
        End Function
    End Class

    ''' <summary>
    ''' The "..." of a file property marked SaveFile(False) opens the save dialog and gives back
    ''' the file chosen in it.
    ''' </summary>
    <Fact>
    Public Sub UIFilenameEditor_SaveFileWithoutOverwritePromptOpensTheSaveDialog()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "uifilename_target.txt")
        AnswerFileDialog(file)
        Assert.Equal(file, New UIFilenameEditor().EditValue(New PropertyContext(New SaveTarget(), "Target"), Nothing, ""))
    End Sub

End Class
