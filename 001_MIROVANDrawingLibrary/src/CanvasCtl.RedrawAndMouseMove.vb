Imports System.Drawing.Drawing2D

Partial Public Class CanvasCtl

#Region "Redraw"
    ''' <summary>
    ''' Asks for a repaint: the whole control, or with All False only the area under the mouse
    ''' work (the rubber band or the shape being drawn), which Paint then redraws.
    ''' </summary>
    Public Sub Redraw(ByVal All As Boolean)
        Invalidate()
        If All Then Update()
    End Sub

    ''' <summary>
    ''' Paints the canvas on g: back colour and image, the grid, every shape with the selection
    ''' frame, the border, and while the mouse works the rubber band or the outline of the new
    ''' shape. Printing leaves out the mouse work and shows the grid only when Grid.Print is set;
    ''' All is True when the whole page is wanted at once.
    ''' </summary>
    Private Sub Redraw(ByVal g As Graphics, ByVal Printing As Boolean, ByVal All As Boolean)
        If m_Canvas Is Nothing Then Return
        GraphicSetUp(g)
        Dim w As Single = m_Canvas.Width * Zoom
        Dim h As Single = m_Canvas.Height * Zoom
        If Not Printing Then g.Clear(m_Canvas.BackColor)
        If Printing OrElse All Then
            Using b As New SolidBrush(m_Canvas.BackColor)
                g.FillRectangle(b, 0, 0, w, h)
            End Using
        End If
        If m_Canvas.Image IsNot Nothing Then g.DrawImage(m_Canvas.Image, 0, 0, w, h)

        If m_Canvas.Grid IsNot Nothing AndAlso m_Canvas.Grid.Enabled AndAlso (Not Printing OrElse m_Canvas.Grid.Print) Then
            Dim stepSize As Single = m_Canvas.Grid.Size * Zoom
            If stepSize >= 2 Then
                Using p As New Pen(Color.LightGray)
                    Dim gx As Single = (dx Mod m_Canvas.Grid.Size) * Zoom
                    While gx < w
                        g.DrawLine(p, gx, 0, gx, h)
                        gx += stepSize
                    End While
                    Dim gy As Single = (dy Mod m_Canvas.Grid.Size) * Zoom
                    While gy < h
                        g.DrawLine(p, 0, gy, w, gy)
                        gy += stepSize
                    End While
                End Using
            End If
        End If

        m_Canvas.Draw(g, dx, dy, Zoom)

        If m_Canvas.Border IsNot Nothing AndAlso m_Canvas.Border.Enabled Then
            Using p As Pen = m_Canvas.GetOutline(0, 0, Zoom)
                If p IsNot Nothing Then
                    g.DrawRectangle(p, 0, 0, w - 1, h - 1)
                Else
                    Using plain As New Pen(m_Canvas.FromArgb(), m_Canvas.scaledPenWidth(Zoom))
                        g.DrawRectangle(plain, 0, 0, w - 1, h - 1)
                    End Using
                End If
            End Using
        End If

        If Not Printing AndAlso mdown AndAlso MouseSx Then
            If Status = "selrect" OrElse Status = "drawrect" Then
                Using p As New Pen(If(Status = "selrect", Color.Gray, CreationPenColor))
                    p.DashStyle = DashStyle.Dash
                    Dim left As Integer = Math.Min(startX, tempX), top As Integer = Math.Min(startY, tempY)
                    Dim r As New RectangleF((left + dx) * Zoom, (top + dy) * Zoom, Math.Abs(tempX - startX) * Zoom, Math.Abs(tempY - startY) * Zoom)
                    If Status = "drawrect" AndAlso ([Option] = "ELL" OrElse [Option] = "ARC" OrElse [Option] = "PIE") Then
                        g.DrawEllipse(p, r)
                    ElseIf Status = "drawrect" AndAlso ([Option] = "LI" OrElse [Option] = "POLY" OrElse [Option] = "GRAPH") Then
                        g.DrawLine(p, (startX + dx) * Zoom, (startY + dy) * Zoom, (tempX + dx) * Zoom, (tempY + dy) * Zoom)
                    Else
                        g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                    End If
                End Using
            ElseIf [Option] = "PEN" AndAlso VisPenPointList IsNot Nothing AndAlso VisPenPointList.Count > 1 Then
                Dim pts As New List(Of PointF)
                For Each p As PointColor In VisPenPointList
                    pts.Add(New PointF((p.X + startX + dx) * Zoom, (p.Y + startY + dy) * Zoom))
                Next
                Using p As New Pen(CreationPenColor, CreationPenWidth * Zoom)
                    g.DrawLines(p, pts.ToArray())
                End Using
            End If
        End If

        drawDebugInfo(g)
    End Sub
#End Region

#Region "Mouse Move"
    ''' <summary>
    ''' Without a button down it finds what lies under the mouse on the selection frame (a
    ''' handle, or "C" inside the shape) and shows the fitting cursor; the next press then drags
    ''' it. With the left button it drags that handle, moves the selection, grows the rubber band
    ''' or the new shape, or adds pen points; with another button it pans the view.
    ''' </summary>
    Private Sub Me_MouseMove(ByVal sender As Object, ByVal e As Windows.Forms.MouseEventArgs)
        Dim x As Integer = CInt(e.X / Zoom - dx)
        Dim y As Integer = CInt(e.Y / Zoom - dy)
        tempX = x
        tempY = y

        If e.Button = MouseButtons.Left AndAlso mdown Then
            If [Option] = "PEN" Then
                If PenPointList IsNot Nothing AndAlso (x <> PenPrecX OrElse y <> PenPrecY) Then
                    PenPointList.Add(New PointColor(x - startX, y - startY))
                    VisPenPointList.Add(New PointColor(x - startX, y - startY))
                    PenPrecX = x : PenPrecY = y
                    Redraw(False)
                End If
                Return
            End If
            Select Case Status
                Case "redim"
                    If m_Canvas.Selection Is Nothing Then Return
                    Select Case redimStatus
                        Case "C"
                            m_Canvas.Move(startX - x, startY - y)
                            If m_Canvas.Rectangle IsNot Nothing Then m_Canvas.Rectangle.RePosition()
                        Case "ROT"
                            m_Canvas.Selection.Rotate(x, y)
                        Case "P", "NP"
                            If TypeOf m_Canvas.Rectangle Is PolygonSel Then
                                m_Canvas.movePoint(startX - x, startY - y)
                            ElseIf TypeOf m_Canvas.Rectangle Is GraphSel Then
                                m_Canvas.movePointG(startX - x, startY - y)
                            End If
                        Case "NW", "N", "NE", "E", "SE", "S", "SW", "W"
                            m_Canvas.Selection.redim(x - startX, y - startY, redimStatus)
                            If m_Canvas.Rectangle IsNot Nothing Then m_Canvas.Rectangle.RePosition()
                    End Select
                    Redraw(True)
                Case "selrect", "drawrect"
                    Redraw(False)
            End Select
        ElseIf e.Button <> MouseButtons.None AndAlso e.Button <> MouseButtons.Left Then
            dx = CInt(startDX + (e.X - truestartX) / Zoom)
            dy = CInt(startDY + (e.Y - truestartY) / Zoom)
            Redraw(True)
        ElseIf e.Button = MouseButtons.None AndAlso [Option] = "select" Then
            If m_Canvas.Rectangle IsNot Nothing AndAlso m_Canvas.Selection IsNot Nothing Then
                redimStatus = m_Canvas.Rectangle.IsOver(x, y)
            Else
                redimStatus = ""
            End If
            Select Case redimStatus
                Case "NW", "SE" : Cursor = Cursors.SizeNWSE
                Case "NE", "SW" : Cursor = Cursors.SizeNESW
                Case "N", "S" : Cursor = Cursors.SizeNS
                Case "E", "W" : Cursor = Cursors.SizeWE
                Case "C" : Cursor = Cursors.SizeAll
                Case "ROT", "P" : Cursor = Cursors.Hand
                Case "NP" : Cursor = AddPointCur
                Case Else : Cursor = Cursors.Default
            End Select
        End If
    End Sub
#End Region

End Class
