Imports System.Drawing.Drawing2D

Partial Public Class Hand

#Region "ToPointed"
    ''' <summary>
    ''' Creates a pointed hand: a narrow diamond, Width wide at the pivotal point, ending in a tip
    ''' PrimeLength above it and in the tail TailLength below it.
    ''' </summary>
    Private Sub ToPointed()
        If _basePath Is Nothing Then
            _basePath = New GraphicsPath()
        End If
        _basePath.Reset()

        If _width <> 0.0F AndAlso Me.PrimeLength <> 0.0F Then
            Dim p As PointF = Me.PivotalPoint
            Dim half As Single = _width / 2
            _basePath.AddPolygon(New PointF() {New PointF(p.X, p.Y - Me.PrimeLength), New PointF(p.X + half, p.Y), _
                                               New PointF(p.X, p.Y + Me.TailLength), New PointF(p.X - half, p.Y)})
            _basePath.CloseAllFigures()
        End If
    End Sub
#End Region

End Class
