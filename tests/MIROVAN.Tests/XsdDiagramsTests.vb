Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM
Imports MIROVAN.DataAssetDesigner
Imports DqmAppUI = MIROVAN.IndigoDQM.AppUI
Imports DrdAppUI = MIROVAN.DataReportDesigner.AppUI

''' <summary>
''' The XSD Diagrams window, opened as both programs' Tools menus open it; File > Open draws the
''' schema a user chose as boxes joined to their children and lists its elements.
''' </summary>
Public Class XsdDiagramsTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "xsddiagrams-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' The schema has a target namespace, an anonymous type nested two levels deep, an attribute,
    ''' and a named complex type that an element refers to, all of which show up in Describe's text.
    ''' </summary>
    Private Const OrdersXsd As String =
        "<xs:schema xmlns:xs='http://www.w3.org/2001/XMLSchema' targetNamespace='urn:orders' xmlns='urn:orders' elementFormDefault='qualified'>" &
        "<xs:element name='orders'><xs:complexType><xs:sequence><xs:element name='order' maxOccurs='unbounded'><xs:complexType><xs:sequence>" &
        "<xs:element name='item' type='xs:string'/><xs:element name='customer' type='CustomerType'/></xs:sequence>" &
        "<xs:attribute name='id' type='xs:int'/></xs:complexType></xs:element></xs:sequence></xs:complexType></xs:element>" &
        "<xs:complexType name='CustomerType'><xs:sequence><xs:element name='name' type='xs:string'/></xs:sequence></xs:complexType></xs:schema>"

    ''' <summary>
    ''' There is no target namespace, and book is declared globally and also pulled into library by
    ''' ref inside a choice, so two root elements are drawn.
    ''' </summary>
    Private Const LibraryXsd As String =
        "<xs:schema xmlns:xs='http://www.w3.org/2001/XMLSchema'>" &
        "<xs:element name='library'><xs:complexType><xs:sequence><xs:element ref='book' maxOccurs='unbounded'/></xs:sequence></xs:complexType></xs:element>" &
        "<xs:element name='book'><xs:complexType><xs:choice><xs:element name='title' type='xs:string'/><xs:element name='isbn' type='xs:string'/></xs:choice></xs:complexType></xs:element></xs:schema>"

    Public Sub New()
        Directory.CreateDirectory(Folder)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the open forms first, since closing a form removes it from the collection
        ' being walked.
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Close()
        Next
        Directory.Delete(Folder, True)
    End Sub

    Private Function WriteFile(ByVal name As String, ByVal text As String) As String
        Dim file As String = Path.Combine(Folder, name)
        ' VB names are case-insensitive, so a bare File here would mean the local variable; the
        ' namespace-qualified name reaches the IO class.
        System.IO.File.WriteAllText(file, text)
        Return file
    End Function

    Private Shared Function OpenedDiagrams() As XSDDiagrams
        ' Gives the most recently opened XSDDiagrams window, or Nothing when none is open.
        Return Application.OpenForms.OfType(Of XSDDiagrams)().LastOrDefault()
    End Function

    ''' <summary>File > Open with the file answered in its dialog.</summary>
    Private Shared Sub OpenFile(ByVal diagrams As XSDDiagrams, ByVal file As String)
        AnswerFileDialog(file)
        diagrams.mnuFileOpen.PerformClick()
    End Sub

    ''' <summary>
    ''' Describe flattens a drawn item into text: its name, each attribute after a space, then its
    ''' children in parentheses, recursively; for example the customer box becomes "customer :
    ''' CustomerType (name : string)".
    ''' </summary>
    Private Shared Function Describe(ByVal item As XSDDiagram.Rendering.DiagramItem) As String
        Dim text As String = item.Name & String.Concat(item.Attributes.Select(Function(a) " " & a))
        ' A leaf returns without parentheses, so empty "()" never appears.
        If item.ChildElements.Count = 0 Then Return text
        Return text & " (" & String.Join(", ", item.ChildElements.Select(AddressOf Describe)) & ")"
    End Function

    <Fact>
    Public Sub DqmToolsMenuOpensTheWindowThatDrawsTwoSchemasInTurn()
        DqmAppUI.ShowDataAdmin()
        Member(Of ToolStripItem)(DqmAppUI.ReportingDataView, "ToolsXsdDiagramsMenu").PerformClick()
        Dim diagrams As XSDDiagrams = OpenedDiagrams()
        Assert.NotNull(diagrams)

        OpenFile(diagrams, WriteFile("orders.xsd", OrdersXsd))
        ' Only the global element is listed; the named complex type is not.
        Assert.Equal({"orders"}, diagrams.listViewElements.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
        ' The third column of the element list holds the element's namespace.
        Assert.Equal("urn:orders", diagrams.listViewElements.Items(0).SubItems(2).Text)
        Dim orders As XSDDiagram.Rendering.DiagramItem = diagrams.Drawing1.Diagram.RootElements.Single()
        Assert.Equal("orders (order @id : int (item : string, customer : CustomerType (name : string)))", Describe(orders))
        ' Each child box is drawn right of its parent, and the drawing is as large as the diagram.
        Assert.True(orders.ChildElements(0).ElementBox.Left > orders.ElementBox.Right)
        Assert.Equal(diagrams.Drawing1.Diagram.BoundingBox.Size, diagrams.Drawing1.Size)
        Assert.Contains("CustomerType", diagrams.XSDEditor.Text)
        ' XSDContent keeps the file's text unchanged.
        Assert.Equal(OrdersXsd, diagrams.XSDContent)

        ' Opening a second file replaces the first drawing and element list instead of adding to
        ' them.
        OpenFile(diagrams, WriteFile("library.xsd", LibraryXsd))
        Assert.Equal({"library (book (title : string, isbn : string))", "book (title : string, isbn : string)"},
                     diagrams.Drawing1.Diagram.RootElements.Select(AddressOf Describe).ToArray())
        Assert.Equal(2, diagrams.listViewElements.Items.Count)
        ' A schema that loads without problems leaves the error box empty.
        Assert.Equal("", diagrams.edSchemaErrors.Text)
    End Sub

    <Fact>
    Public Sub DqmToolsWindowAndDrdReportManagerOpenTheWindow()
        DqmAppUI.ShowDataManagementTools()
        Member(Of ToolStripItem)(DqmAppUI.DataManagementTools, "ToolsItemXSDDiagrams").PerformClick()
        Dim fromTools As XSDDiagrams = OpenedDiagrams()
        Assert.NotNull(fromTools)

        Using manager As New MIROVAN.DataReportDesigner.ReportManagementTools()
            manager.Show()
            manager.ToolsItemXSDDiagrams.PerformClick()
            Dim fromManager As XSDDiagrams = OpenedDiagrams()
            ' Each menu opens a new window of its own rather than reusing one already open.
            Assert.NotSame(fromTools, fromManager)
            Assert.Equal("XSD Diagrams", fromManager.Text)
            OpenFile(fromManager, WriteFile("library.xsd", LibraryXsd))
            Assert.Equal({"library", "book"}, fromManager.listViewElements.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub AFileThatIsNoSchemaGivesTheSchemaMessageAndNoElements()
        Dim diagrams As New XSDDiagrams
        diagrams.Show()
        OpenFile(diagrams, WriteFile("orders.xsd", OrdersXsd))
        ' A well-formed file that is not a schema, opened after a good one, has to clear the
        ' earlier elements and drawing.
        OpenFile(diagrams, WriteFile("books.xml", "<library><book><title>Dune</title></book></library>"))
        Assert.Contains("The root element of a W3C XML Schema should be <schema>", diagrams.edSchemaErrors.Text)
        Assert.Empty(diagrams.listViewElements.Items)
        Assert.Empty(diagrams.Drawing1.Diagram.RootElements)
    End Sub

    <Fact>
    Public Sub PrintShowsTheDiagramsPrintDocumentInThePreviewUpToThePrinter()
        Dim diagrams As New XSDDiagrams
        diagrams.Show()
        OpenFile(diagrams, WriteFile("orders.xsd", OrdersXsd))

        ' The preview asks for the printer; Mono has none and says so. Both windows are closed as a user would.
        Dim seen As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread even while the print click's modal windows
        ' run, so every 200 ms it can answer a message box or close the preview.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim box As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name.Contains("MessageBox") AndAlso f.Visible)
                If box IsNot Nothing Then
                    seen.Add(String.Join(" ", AllControls(box).Select(Function(c) c.Text).Concat({box.Text})))
                    ' Each message box found is recorded with its text and then dismissed with its
                    ' first button.
                    AllControls(box).OfType(Of Button)().First().PerformClick()
                ElseIf diagrams.PrintPreviewDialog1.Visible Then
                    seen.Add("preview")
                    ' The timer stops before the preview is closed so no later tick acts again,
                    ' and closing the preview lets the print click return.
                    timer.Stop()
                    diagrams.PrintPreviewDialog1.Close()
                End If
            End Sub
        timer.Start()
        diagrams.PrintToolStripButton.PerformClick()

        Assert.Same(diagrams.Drawing1.Document, diagrams.PrintPreviewDialog1.Document)
        ' The preview, the drawing and the window's pdDoc all share one print document.
        Assert.Same(diagrams.pdDoc, diagrams.Drawing1.Document)
        Assert.Contains("preview", seen)
    End Sub

End Class
