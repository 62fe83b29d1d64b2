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

End Class
