Imports System.Drawing
Imports MIROVAN.DrawingLibrary

Public Class DrawingLibraryTests
    Inherits LicensedTest

    <Fact>
    Public Sub Ellipse_SurvivesSerializationAndDrawsItsFill()
        Dim shape As New Ellipse(10, 10, 90, 60)
        shape.Filled = True
        shape.FillColor = Color.Red
        shape.Selected = False

        Dim copy As Ellipse = DirectCast(MIROVAN.DrawingLibrary.Shape.Deserialize(shape.Serialize()), Ellipse)
        Assert.Equal(80, copy.Width)
        Assert.Equal(50, copy.Height)

        Using bmp As New Bitmap(100, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                copy.Draw(g, 0, 0, 1.0F)
            End Using
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(50, 35).ToArgb())
            ' The box's corner lies outside the ellipse and stays unpainted.
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(13, 13).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub Canvas_UndoesAndRedoesAnAddedShapeAndGroupsTheSelection()
        Dim canvas As New MIROVAN.DrawingLibrary.Canvas
        canvas.AddRect(10, 10, 100, 100, Color.Black, Color.Red, 1, True)
        canvas.AddEllipse(120, 10, 200, 100, Color.Black, Color.Blue, 1, True)

        canvas.Undo()
        Assert.Equal(1, canvas.Count)
        Assert.True(canvas.CanRedo)
        canvas.Redo()
        Assert.Equal(2, canvas.Count)

        canvas.SelectAll()
        canvas.GroupSelected()
        Assert.Equal(1, canvas.Count)
        Assert.True(canvas.Shapes(0).IsGroup())
        Assert.Equal(190, canvas.Shapes(0).Width)
    End Sub

    <Fact>
    Public Sub ClosedPointSet_FillsThePolygonThroughItsPoints()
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
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(25, 25).ToArgb())
            ' The far corner of the box lies beyond the triangle's long side.
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(80, 80).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub Graph_OnACanvasDrawsTheLinesBetweenItsPoints()
        Dim canvas As New MIROVAN.DrawingLibrary.Canvas
        Dim points As New List(Of PointWrapper) From {New PointWrapper(0, 0), New PointWrapper(80, 80)}
        canvas.AddGraph(10, 10, 90, 90, Color.Black, Color.White, 3, False, points)
        canvas.ClearSelection()
        Using bmp As New Bitmap(100, 100)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                canvas.Draw(g, 0, 0, 1.0F)
            End Using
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
            Assert.Equal(Color.Red.ToArgb(), bmp.GetPixel(100, 100).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(25, 25).ToArgb())
            Assert.Equal(Color.White.ToArgb(), bmp.GetPixel(200, 200).ToArgb())
        End Using
    End Sub

End Class
