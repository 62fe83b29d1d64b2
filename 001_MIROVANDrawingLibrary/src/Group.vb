Imports System.ComponentModel

''' <summary>
''' Shapes joined into one: it spans them all, draws them in their order, and moves and resizes
''' them together. Each member's OnGrp settings say how it follows: Resize scales it, Move only
''' shifts it, and Nothing leaves it where it is.
''' </summary>
<Serializable()> _
Public Class Group
    Inherits Shape

    Private m_Shapes As Shapes
    ''' <summary>
    ''' Each member's bounds when the last move or resize began.
    ''' </summary>
    Private m_StartBounds As New List(Of Rectangle)

    Public Sub New(ByVal Shapes As Shapes)
        MyBase.New()
        m_Shapes = Shapes
        If m_Shapes Is Nothing Then m_Shapes = New Shapes
        If m_Shapes.Count > 0 Then
            X = Integer.MaxValue : Y = Integer.MaxValue : X1 = Integer.MinValue : Y1 = Integer.MinValue
            For Each s As Shape In m_Shapes
                s.Selected = False
                X = Math.Min(X, Math.Min(s.getX(), s.getX1()))
                Y = Math.Min(Y, Math.Min(s.getY(), s.getY1()))
                X1 = Math.Max(X1, Math.Max(s.getX(), s.getX1()))
                Y1 = Math.Max(Y1, Math.Max(s.getY(), s.getY1()))
            Next
        End If
        endMoveRedim()
    End Sub

    <Category("Group"), Description("The Shapes in the Group.")> _
    Public ReadOnly Property Shapes() As Shapes
        Get
            Return m_Shapes
        End Get
    End Property

    <DisplayName("Type"), Description("The Type of Shape."), Category("Shape")> _
    Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Group"
        End Get
    End Property

    ''' <summary>
    ''' Hands the members back as separate shapes.
    ''' </summary>
    Public Overrides Function DeGroup() As Shapes
        For Each s As Shape In m_Shapes
            s.Selected = False
            s.endMoveRedim()
        Next
        Return m_Shapes
    End Function

    Public Overrides Sub Draw(ByVal g As Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        For Each s As Shape In m_Shapes
            s.Draw(g, dx, dy, zoom)
        Next
    End Sub

    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        For Each s As Shape In m_Shapes
            s.Draw(g, dx, dy, zoom)
        Next
    End Sub

    Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        For Each s As Shape In m_Shapes
            s.Draw(g, dx, dy, zoom)
        Next
    End Sub

    Public Overrides Sub Move(ByVal OffsetX As Integer, ByVal OffsetY As Integer)
        If m_Locked Then Exit Sub
        MyBase.Move(OffsetX, OffsetY)
        For Each s As Shape In m_Shapes
            s.Move(OffsetX, OffsetY)
        Next
    End Sub

    ''' <summary>
    ''' Places every member in proportion inside the new bounds. Example: a group from 0 to 100
    ''' widened to 200 puts a member that started at 50, 20 wide, at 100 and, with Resize, 40
    ''' wide.
    ''' </summary>
    Public Overrides Sub [redim](ByVal px As Integer, ByVal py As Integer, ByVal redimSt As String)
        If m_Locked Then Exit Sub
        MyBase.redim(px, py, redimSt)
        Dim startW As Single = startX1 - startX
        Dim startH As Single = startY1 - startY
        If startW = 0 OrElse startH = 0 Then Exit Sub
        Dim fx As Single = (X1 - X) / startW
        Dim fy As Single = (Y1 - Y) / startH
        For i As Integer = 0 To Math.Min(m_Shapes.Count, m_StartBounds.Count) - 1
            Dim s As Shape = m_Shapes(i)
            Dim r As Rectangle = m_StartBounds(i)
            Dim left As Integer = If(s.OnGrpXRes = OnGroupResize.Nothing, r.X, CInt(X + (r.X - startX) * fx))
            Dim top As Integer = If(s.OnGrpYRes = OnGroupResize.Nothing, r.Y, CInt(Y + (r.Y - startY) * fy))
            s.Move(New Point(left, top))
            If s.OnGrpX1Res = OnGroupResize.Resize Then s.Width = CInt(r.Width * fx)
            If s.OnGrpY1Res = OnGroupResize.Resize Then s.Height = CInt(r.Height * fy)
        Next
    End Sub

    Public Overrides Sub endMoveRedim()
        MyBase.endMoveRedim()
        If m_Shapes Is Nothing Then Return
        m_StartBounds = New List(Of Rectangle)
        For Each s As Shape In m_Shapes
            s.endMoveRedim()
            m_StartBounds.Add(New Rectangle(s.getX(), s.getY(), s.getX1() - s.getX(), s.getY1() - s.getY()))
        Next
    End Sub

    Public Overrides Sub [Select]()
        Undo = Copy()
    End Sub

    Public Overrides Function ToString() As String
        Return ShapeType
    End Function

End Class
