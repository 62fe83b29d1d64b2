Imports System.Drawing
Imports MIROVAN.DrawingLibrary

''' <summary>
''' Each test draws onto a white bitmap and checks single pixels, so every asserted coordinate
''' follows from the boxes, offsets and scale given to the shapes.
''' </summary>
Public Class DrawingLibraryTests
    Inherits LicensedTest

    <Fact>
    Public Sub Ellipse_SurvivesSerializationAndDrawsItsFill()
        ' The box runs from (10,10) to (90,60), so the copy must report Width 90-10=80 and Height
        ' 60-10=50, and the box's centre is (50,35).
        Dim shape As New Ellipse(10, 10, 90, 60)
        shape.Filled = True
        shape.FillColor = Color.Red
        ' Selection is turned off so that the pixels checked below show the shape in its
        ' unselected look.
        shape.Selected = False

        ' The round trip goes through the base Shape's Deserialize, which must give back an
        ' Ellipse for the DirectCast to succeed.
        Dim copy As Ellipse = DirectCast(MIROVAN.DrawingLibrary.Shape.Deserialize(shape.Serialize()), Ellipse)
        Assert.Equal(80, copy.Width)
        Assert.Equal(50, copy.Height)

        Using bmp As New Bitmap(100, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                ' Drawn with zero offset and scale 1, so bitmap pixels match the shape's own
                ' coordinates.
                copy.Draw(g, 0, 0, 1.0F)
            End Using
            ' (50,35) is the centre worked out above and must carry the fill colour.
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(50, 35).ToArgb())
            ' The box's corner lies outside the ellipse and stays unpainted.
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(13, 13).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub Canvas_UndoesAndRedoesAnAddedShapeAndGroupsTheSelection()
        Dim canvas As New MIROVAN.DrawingLibrary.Canvas
        ' The rectangle spans x 10..100 and the ellipse x 120..200.
        canvas.AddRect(10, 10, 100, 100, Color.Black, Color.Red, 1, True)
        canvas.AddEllipse(120, 10, 200, 100, Color.Black, Color.Blue, 1, True)

        ' Undo takes back the last add, the ellipse, which leaves one shape and something to redo.
        canvas.Undo()
        Assert.Equal(1, canvas.Count)
        Assert.True(canvas.CanRedo)
        canvas.Redo()
        Assert.Equal(2, canvas.Count)

        canvas.SelectAll()
        ' Grouping the two selected shapes replaces them by one group whose box spans both: 200-10
        ' gives the width 190.
        canvas.GroupSelected()
        Assert.Equal(1, canvas.Count)
        Assert.True(canvas.Shapes(0).IsGroup())
        Assert.Equal(190, canvas.Shapes(0).Width)
    End Sub

    <Fact>
    Public Sub ClosedPointSet_FillsThePolygonThroughItsPoints()
        ' The three points form a right triangle whose long side joins (80,0) and (0,80).
        Dim points As New List(Of PointWrapper) From {New PointWrapper(0, 0), New PointWrapper(80, 0), New PointWrapper(0, 80)}
        Dim shape As New PointSet(10, 10, 90, 90, points)
        shape.Closed = True
        shape.Filled = True
        shape.FillColor = Color.Red
        shape.Selected = False

        Using bmp As New Bitmap(100, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                shape.Draw(g, 0, 0, 1.0F)
            End Using
            ' (25,25) lies near the triangle's right-angle corner whether the points are placed
            ' from the box's corner (10,10) or from zero, so it must be filled.
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(25, 25).ToArgb())
            ' The far corner of the box lies beyond the triangle's long side.
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(80, 80).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub Graph_OnACanvasDrawsTheLinesBetweenItsPoints()
        Dim canvas As New MIROVAN.DrawingLibrary.Canvas
        ' A line from (0,0) to (80,80) runs along the diagonal, and (50,50) lies on it whether the
        ' points are placed from the box's corner or from zero, while (80,20) lies well off it.
        Dim points As New List(Of PointWrapper) From {New PointWrapper(0, 0), New PointWrapper(80, 80)}
        ' Pen width 3 and no fill, so only the stroke is drawn.
        canvas.AddGraph(10, 10, 90, 90, Color.Black, Color.White, 3, False, points)
        canvas.ClearSelection()
        Using bmp As New Bitmap(100, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                canvas.Draw(g, 0, 0, 1.0F)
            End Using
            ' A brightness bound rather than an exact colour accepts any dark pixel on the stroke,
            ' not only pure black.
            Assert.True(bmp.GetPixel(50, 50).GetBrightness() < 0.3F)
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(80, 20).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub Star_AddedWhileTheCanvasIsPannedDrawsAtItsPlace()
        Dim canvas As New MIROVAN.DrawingLibrary.Canvas
        canvas.AddStar(100, 100, 200, 200, Color.Black, Color.Red, 1, True)
        canvas.ClearSelection()
        Using bmp As New Bitmap(250, 250)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                ' Panned by -50: the star's box shows at 50..150.
                canvas.Draw(g, -50, -50, 1.0F)
            End Using
            ' (100,100) is the centre of the shown box 50..150; (25,25) lies before it and
            ' (200,200) beyond it.
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(100, 100).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(25, 25).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(200, 200).ToArgb())
        End Using
    End Sub

    ''' <summary>
    ''' A drawing of every kind of shape, saved by the canvas control, opens again, and its shapes
    ''' saved as an objects file load onto another drawing; a file holding a type that no drawing
    ''' holds is refused by both loads before an object of that type is made.
    ''' </summary>
    <Fact>
    Public Sub CanvasCtl_OpensSavedDrawingsAndObjectsButMakesNoOtherTypeFromAFile()
        ' A unique name in the temp folder keeps runs apart; the 40x30 PNG saved here is the
        ' picture the image box loads, and the objects file shares its name with another
        ' extension.
        Dim imageFile As String = IO.Path.Combine(IO.Path.GetTempPath(), "drawing-" & Guid.NewGuid().ToString("N") & ".png")
        Dim objectsFile As String = IO.Path.ChangeExtension(imageFile, ".sobj")
        Using image As New Bitmap(40, 30)
            image.Save(imageFile, Imaging.ImageFormat.Png)
        End Using
        Try
            Dim saved As New CanvasCtl
            ' One shape of each of the 17 kinds is added, so the counts below check that every
            ' kind survives saving.
            With saved.Canvas
                .AddRect(10, 10, 60, 60, Color.Black, Color.Red, 1, True)
                .AddEllipse(70, 10, 120, 60, Color.Black, Color.Blue, 1, True)
                .AddRRect(130, 10, 180, 60, Color.Black, Color.Green, 1, False)
                .AddLine(10, 70, 60, 120, Color.Black, 2)
                .AddArc(70, 70, 120, 120, Color.Black, Color.Red, 1, False)
                .AddStar(130, 70, 180, 120, Color.Black, Color.Red, 1, True)
                .AddTriangle(10, 130, 60, 180, Color.Black, Color.Red, 1, True)
                .AddDiamond(70, 130, 120, 180, Color.Black, Color.Red, 1, True)
                .AddPie(130, 130, 180, 180, Color.Black, Color.Red, 1, True)
                .AddCylinder(10, 190, 60, 240, Color.Black, Color.Red, 1, True)
                .AddPlainTextBox(70, 190, 120, 240, "Harbour open", Color.Black, Color.White, 1, False)
                .AddImageBox(130, 190, 180, 240, imageFile, Color.Black, 1)
                .AddGauge(10, 250, 60, 300, Color.Black, 1)
                .AddQRCode(70, 250, 120, 300, Color.Black, 1)
                .AddBarcode(130, 250, 180, 300, Color.Black, 1)
                .AddBlockBar(10, 310, 60, 360, Color.Black, 1)
                .AddClock(70, 310, 120, 360, Color.Black, 1)
            End With
            Dim opened As New CanvasCtl
            opened.Deserialize(saved.Serialize())
            Assert.Equal(17, opened.Canvas.Count)
            ' Reopening must give the same shapes in the same order and of the same types.
            Assert.Equal(saved.Canvas.Shapes.Select(Function(s) s.GetType()), opened.Canvas.Shapes.Select(Function(s) s.GetType()))

            saved.SelectAll()
            ' Each answer is queued before the call that shows the file dialog it answers.
            AnswerFileDialog(objectsFile)
            Assert.True(saved.SaveObjects())
            AnswerFileDialog(objectsFile)
            Assert.True(opened.LoadObjects())
            ' Loading the saved objects adds them to the 17 already on the reopened drawing:
            ' 17+17=34.
            Assert.Equal(34, opened.Canvas.Count)

            Dim other As Byte()
            Using stream As New IO.MemoryStream
                ' An ArrayList holding only a NotADrawing is written with the BinaryFormatter,
                ' giving a stream whose type no drawing uses.
                Call New Runtime.Serialization.Formatters.Binary.BinaryFormatter().Serialize(stream, New ArrayList From {New NotADrawing})
                other = stream.ToArray()
            End Using
            Assert.Throws(Of Runtime.Serialization.SerializationException)(Sub() opened.Deserialize(other))
            IO.File.WriteAllBytes(objectsFile, other)
            AnswerFileDialog(objectsFile)
            ' The refused load shows a message box, answered OK here so the test does not wait on
            ' it.
            AnswerMessageBox("OK")
            Assert.False(opened.LoadObjects())
            Assert.Equal(34, opened.Canvas.Count)
            ' Made counts OnDeserialized callbacks, so zero shows neither load completed a
            ' NotADrawing.
            Assert.Equal(0, NotADrawing.Made)
        Finally
            ' File.Delete does not throw for a missing file, so cleanup also works when the test
            ' fails before the objects file is written.
            IO.File.Delete(imageFile)
            IO.File.Delete(objectsFile)
        End Try
    End Sub

    ''' <summary>A type that no drawing holds; it counts the objects of it that a load makes.</summary>
    <Serializable>
    Private Class NotADrawing
        ''' <summary>
        ''' Shared across all instances and raised only by Loaded.
        ''' </summary>
        Public Shared Made As Integer
        <Runtime.Serialization.OnDeserialized>
        Private Sub Loaded(ByVal context As Runtime.Serialization.StreamingContext)
            ' Runs once for each object of this type the formatter finishes deserializing.
            Made += 1
        End Sub
    End Class

End Class
