Imports System.Drawing.Drawing2D

Partial Public Class Center

#Region "Styles"

    ''' <summary>
    ''' An eight-pointed star round the pivotal point: tips on the element's radius, inner
    ''' corners at half of it.
    ''' </summary>
    Private Sub ToStar8()
        _basePath.Reset()
        Dim outer As Single = Me.Radius
        If outer = 0 Then Exit Sub
        Dim pts(15) As PointF
        For i As Integer = 0 To 15
            Dim r As Single = If(i Mod 2 = 0, outer, outer / 2)
            pts(i) = ClockCtl.GetPoint(MyBase.PivotalPoint, Math.PI / 2 - i * Math.PI / 8, r)
        Next
        _basePath.AddPolygon(pts)
        _basePath.CloseAllFigures()
    End Sub

    ''' <summary>
    ''' A regular octagon with its corners on the element's radius.
    ''' </summary>
    Private Sub ToOctagon()
        _basePath.Reset()
        Dim outer As Single = Me.Radius
        If outer = 0 Then Exit Sub
        Dim pts(7) As PointF
        For i As Integer = 0 To 7
            pts(i) = ClockCtl.GetPoint(MyBase.PivotalPoint, Math.PI / 8 + i * Math.PI / 4, outer)
        Next
        _basePath.AddPolygon(pts)
        _basePath.CloseAllFigures()
    End Sub

#End Region

End Class
