Partial Public Class ClockCtl

    ''' <summary>
    ''' The clock face is the largest square at the control's top left corner; the radius is
    ''' half its side. Example: a 200 by 150 control gives a 150 by 150 face of radius 75.
    ''' </summary>
    Private Sub SetClockRectangle()
        Dim side As Single = Math.Max(0, Math.Min(ClientSize.Width, ClientSize.Height))
        _rect = New RectangleF(0, 0, side, side)
        _radius = side / 2
    End Sub

End Class
