Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.EnhControls

''' <summary>
''' Exercises four controls: XMLToTreeView's node layout and colouring, the natural sort of
''' StringLogicalComparer, and the painting of a Marker and a Hand, including images supplied by
''' their CustomElementRequest handlers.
''' </summary>
Public Class EnhControlsTests
    Inherits LicensedTest

    <Fact>
    Public Sub XMLToTreeView_ShowsTheDocumentAsNestedNodes()
        Using tree As New TreeView()
            Dim loader As New XMLToTreeView()
            ' A load into an empty tree yields a single root node for the document element, whose
            ' children follow the child elements in document order.
            loader.LoadXML("<report><title>Sales</title><rows count=""2""/></report>", tree, False)

            Assert.Equal(1, tree.Nodes.Count)
            Dim report As TreeNode = tree.Nodes(0)
            Assert.Equal("report", report.Text)
            Assert.Equal(loader.ElementColor, report.ForeColor)
            Assert.Equal(New String() {"title", "rows"}, report.Nodes.Cast(Of TreeNode)().Select(Function(n) n.Text).ToArray())
            ' Element text is not put on the element's node; it becomes a child node of it, so
            ' "Sales" sits one level below "title".
            Assert.Equal("Sales", report.Nodes(0).Nodes(0).Text)

            ' Appended to a tree that holds nodes, a document of three top-level nodes comes in once,
            ' as one node holding them.
            loader.LoadXML("<?xml version=""1.0""?><!--notes--><more><page/></more>", tree)
            Assert.Equal(2, tree.Nodes.Count)
            ' The holding node keeps the declaration, the comment and the "more" element in
            ' document order, so "more" is at index 2 and its "page" child below it.
            Assert.Equal(3, tree.Nodes(1).Nodes.Count)
            Assert.Equal("page", tree.Nodes(1).Nodes(2).Nodes(0).Text)
        End Using
    End Sub

    <Fact>
    Public Sub StringLogicalComparer_SortsNumbersByValue()
        Dim names As String() = {"File10", "File9", "file2", "File009b", "File1"}
        ' Digit runs compare by value, so 1 < 9 < 10 and "009" ranks with 9, putting File009b
        ' between File9 and File10.
        Array.Sort(names, StringLogicalComparer.Default)
        ' "file2" ends up last although 2 is below 10, which shows that the lower-case "file"
        ' sorts after "File" before any number is compared.
        Assert.Equal(New String() {"File1", "File9", "File009b", "File10", "file2"}, names)
    End Sub

    <Theory>
    <InlineData(MarkerStyle.Regular)>
    <InlineData(MarkerStyle.DotCircle)>
    Public Sub Marker_PaintsAtTheTopOfTheClockFace(ByVal style As MarkerStyle)
        ' A clock 50 in radius centred at (50, 50); the marker sits on its rim, 10 long.
        Using marker As New Marker("twelve", 1.0F, 0.2F, 2.0F, Color.Black, 50.0F, 50.0F) With {.Style = style},
              bmp As New Bitmap(100, 100), g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            ' Paint is not public, so it is reached through reflection with a clip covering the
            ' whole 100 by 100 bitmap.
            GetType(Marker).GetMethod("Paint", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(marker, {New PaintEventArgs(g, New Rectangle(0, 0, 100, 100))})

            ' Counts the pixels in a rectangle whose brightness is below one half, which is how
            ' marker ink is told from the white background.
            Dim dark = Function(area As Rectangle) Enumerable.Range(area.Left, area.Width).Sum(Function(x) Enumerable.Range(area.Top, area.Height).Count(Function(y) bmp.GetPixel(x, y).GetBrightness() < 0.5F))
            ' The strip spans x 40 to 59 and y 0 to 11 around the face's top point (50, 0).
            Assert.True(dark(New Rectangle(40, 0, 20, 12)) > 5)
            ' The whole-image count equals the strip count only when nothing was drawn outside the
            ' strip, for both styles.
            Assert.Equal(dark(New Rectangle(0, 0, 100, 100)), dark(New Rectangle(40, 0, 20, 12)))
        End Using
    End Sub

    <Fact>
    Public Sub Marker_CustomStyleDrawsTheImageItsHandlerGives()
        Using marker As New Marker("twelve", 1.0F, 0.2F, 2.0F, Color.Black, 50.0F, 50.0F) With {.Style = MarkerStyle.Custom},
              image As New Bitmap(4, 4), bmp As New Bitmap(100, 100), g As Graphics = Graphics.FromImage(bmp)
            Using fill As Graphics = Graphics.FromImage(image)
                fill.Clear(Color.Red)
            End Using
            AddHandler marker.CustomElementRequest, Sub(sender, e) e.CustomElementImageSource = image
            g.Clear(Color.White)
            GetType(Marker).GetMethod("Paint", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(marker, {New PaintEventArgs(g, New Rectangle(0, 0, 100, 100))})
            ' Pixel (2, 2) turning red shows that the handler's red image was drawn over the
            ' bitmap's top-left corner.
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(2, 2).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub Hand_CustomizeStyleDrawsTheImageItsHandlerGives()
        Using hand As New Hand("hour", 0.8F, 0.2F, 4.0F, 50.0F, 3) With {.Style = HandStyle.Customize},
              image As New Bitmap(4, 4), bmp As New Bitmap(100, 100), g As Graphics = Graphics.FromImage(bmp)
            Using fill As Graphics = Graphics.FromImage(image)
                fill.Clear(Color.Red)
            End Using
            AddHandler hand.CustomElementRequest, Sub(sender, e) e.CustomElementImageSource = image
            g.Clear(Color.White)
            GetType(Hand).GetMethod("Paint", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(hand, {New PaintEventArgs(g, New Rectangle(0, 0, 100, 100))})
            ' The Hand follows the same path as the custom Marker: its Customize style draws the
            ' handler's image, which is checked at pixel (2, 2).
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(2, 2).ToArgb())
        End Using
    End Sub

End Class
