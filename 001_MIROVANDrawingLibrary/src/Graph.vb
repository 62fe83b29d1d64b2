' A drawable shape made of points joined by straight arcs. Point coordinates are kept relative to
' the shape's X/Y origin, and setupSize/RePos keep that origin at the points' minimum corner. Arcs
' hold references to the same PointWrapper objects stored in Points, so moving a point moves every
' arc that uses it. Resizing scales the points through redim, which works with endMoveRedim.
' CommitRotate and CommitMirror write rotation and mirroring into the point coordinates. Copy
' rebuilds the shared-point structure using temporary IDs.
Imports System
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Windows.Forms

<System.Serializable()> _
Public Class Graph
	Inherits FillShape
	Public Sub New()
		MyBase.New()
		Me.m_Points = New List(Of PointWrapper)()
		Me.m_Arcs = New List(Of GraphArc)()
		Me.endMoveRedim()
	End Sub
	''' <summary>
	''' Stores pointList itself rather than a copy, normalises the bounds, then chains consecutive
	''' points into arcs; three points A, B, C give arcs A-B and B-C.
	''' </summary>
	Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal pointList As List(Of PointWrapper))
		MyBase.New(x, y, x1, y1)
		Me.m_Points = pointList
		Me.m_Arcs = New List(Of GraphArc)()
		Me.setupSize()
		Me.endMoveRedim()
		' add arcs
		If Not (Me.m_Points Is Nothing) Then
			Dim fir As PointWrapper = Nothing
			Dim sec As PointWrapper
			For Each sec In Me.m_Points
				If Not (fir Is Nothing) Then
					Me.m_Arcs.Add(New GraphArc(fir, sec))
				End If
				fir = sec
			Next sec
		End If
	End Sub
	''' <summary>
	''' Uses both lists as given; for Copy, addArc and delArcs to work by reference, each arc's
	''' endpoints should be objects from pointList.
	''' </summary>
	Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal pointList As List(Of PointWrapper), ByVal arcList As List(Of GraphArc))
		MyBase.New(x, y, x1, y1)
		Me.m_Points = pointList
		Me.m_Arcs = arcList
		Me.setupSize()
		Me.endMoveRedim()
	End Sub

	<System.ComponentModel.Category("Graph")> _
	<System.ComponentModel.Editor(GetType(ScreenCollectionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
	<System.ComponentModel.Description("The Graph Points.")> _
	Public Property Points() As List(Of PointWrapper)
		Get
			Return Me.m_Points
		End Get
		Set(ByVal Value As List(Of PointWrapper))
			Me.m_Points = Value
		End Set
	End Property
	<System.ComponentModel.Description("The Graph Arcs.")> _
	<System.ComponentModel.Category("Graph")> _
	<System.ComponentModel.Editor(GetType(ScreenCollectionEditor), GetType(System.Drawing.Design.UITypeEditor))> _
	Public Property Arcs() As List(Of GraphArc)
		Get
			Return Me.m_Arcs
		End Get
		Set(ByVal Value As List(Of GraphArc))
			Me.m_Arcs = Value
		End Set
	End Property
	<System.ComponentModel.Description("The Type of Shape.")> _
	<System.ComponentModel.DisplayName("Type")> _
	<System.ComponentModel.Category("Shape")> _
	Public Overrides ReadOnly Property ShapeType() As String
		Get
			Return "Graph"
		End Get
	End Property
	''' <summary>
	''' Shifts every point so the smallest X and Y become 0, and moves the shape origin by the same
	''' amount so absolute positions are unchanged. Example: points (5,3) and (10,8) become (0,0)
	''' and (5,5), and X grows by 5 and Y by 3.
	''' </summary>
	Private Sub RePos()
		If Not (Me.m_Points Is Nothing) Then
			Dim dx As Single = 0
			Dim dy As Single = 0
			Dim pin As PointWrapper
			' Seeds the minimum with the first point, so the minimum can be positive and not just
			' zero or below.
			For Each pin In Me.m_Points
				dx = pin.X
				dy = pin.Y
				Exit For
			Next pin
			Dim p As PointWrapper
			For Each p In Me.m_Points
				If p.X < dx Then
					dx = p.X
				End If
				If p.Y < dy Then
					dy = p.Y
				End If
			Next p
			For Each p In Me.m_Points
				p.X = p.X - dx
				p.Y = p.Y - dy
			Next p
			Me.X = CInt(Me.X + dx)
			Me.Y = CInt(Me.Y + dy)
		End If
	End Sub
	''' <summary>
	''' Returns new PointWrapper objects at absolute coordinates (relative point plus origin); the
	''' stored points are not changed.
	''' </summary>
	Public Function getRealPosPoints() As ArrayList
		Dim a As New ArrayList()
		Dim p As PointWrapper
		For Each p In Me.m_Points
			a.Add(New PointWrapper((p.X + Me.X), (p.Y + Me.Y)))
		Next p
		Return a
	End Function
	''' <summary>
	''' Sets X1/Y1 from the largest relative coordinates, then calls RePos. Example: X=100 with
	''' points at x 5 and 10 gives X1=110; RePos then moves X to 105, so the right edge stays at
	''' 110. The maxima start at 0, so points that all lie at negative coordinates leave X1=X. An
	''' empty or null list leaves the bounds unchanged.
	''' </summary>
	Public Sub setupSize()
		If (Not (Me.m_Points Is Nothing)) AndAlso (Me.m_Points.Count > 0) Then
			Dim maxX As Single = 0
			Dim maxY As Single = 0
			Dim p As PointWrapper
			For Each p In Me.m_Points
				If p.X > maxX Then
					maxX = p.X
				End If
				If p.Y > maxY Then
					maxY = p.Y
				End If
			Next p
			Me.Y1 = CInt(Me.Y + maxY)
			Me.X1 = CInt(Me.X + maxX)
			Me.RePos()
		End If
	End Sub
	''' <summary>
	''' After the base class finishes a move or resize, calls EndZoom on every point. This closes
	''' the scaling session that redim feeds through Zoom.
	''' </summary>
	Public Overrides Sub endMoveRedim()
		MyBase.endMoveRedim()
		Dim p As PointWrapper
		If Not (Me.m_Points Is Nothing) Then
			For Each p In Me.m_Points
				p.EndZoom()
			Next p
		End If
	End Sub

	Public Overrides Sub [redim](ByVal x As Integer, ByVal y As Integer, ByVal redimSt As String)
		MyBase.redim(x, y, redimSt)
		' Scale factors compare the current size with the size when the drag started. Example: a
		' start width of 100 dragged to 150 gives fX = 1.5.
		Dim fX As Single = CSng(Me.X1 - Me.X) / CSng(Me.startX1 - Me.startX)
		Dim fY As Single = CSng(Me.Y1 - Me.Y) / CSng(Me.startY1 - Me.startY)
		Dim p As PointWrapper
		For Each p In Me.m_Points
			p.Zoom(fX, fY)
		Next p
	End Sub
	''' <summary>
	''' Hit-tests against the union of the X..X1/Y..Y1 box and every point's absolute position.
	''' </summary>
	Public Overrides Function Contains(ByVal x As Integer, ByVal y As Integer) As Boolean
		Dim left As Integer = Me.X
		Dim top As Integer = Me.Y
		Dim right As Integer = Me.X1
		Dim bottom As Integer = Me.Y1
		Dim p As PointWrapper
		For Each p In Me.m_Points
			If left > (Me.X + p.X) Then
				left = CInt(Me.X + p.X)
			End If
			If top > (Me.Y + p.Y) Then
				top = CInt(Me.Y + p.Y)
			End If
			If right < (Me.X + p.X) Then
				right = CInt(Me.X + p.X)
			End If
			If bottom < (Me.Y + p.Y) Then
				bottom = CInt(Me.Y + p.Y)
			End If
		Next p
		Dim r As New Rectangle(left, top, (right - left), (bottom - top))
		Return r.Contains(x, y)
	End Function
	''' <summary>
	''' Snaps each relative coordinate down to a grid multiple after rounding to an integer.
	''' Example: gridsize 10, X 27.6 rounds to 28, and 28 \ 10 * 10 gives 20.
	''' </summary>
	Public Overrides Sub Fit2grid(ByVal gridsize As Integer)
		MyBase.Fit2grid(gridsize)
		If Not (Me.m_Points Is Nothing) Then
			Dim p As PointWrapper
			For Each p In Me.m_Points
				p.X = (gridsize * (CInt(p.X) \ gridsize))
				p.Y = (gridsize * (CInt(p.Y) \ gridsize))
			Next p
		End If
	End Sub
	''' <summary>
	''' Writes a pending positive rotation into the points, turning them about the centre of the
	''' relative box (integer half-size, so width 15 gives 7). It then clears Rotation so Draw stops
	''' applying the transform.
	''' </summary>
	Public Overrides Sub CommitRotate(ByVal x As Single, ByVal y As Single)
		If Me.Rotation > 0 Then
			Dim dx As Single = (Me.X1 - Me.X) \ 2
			Dim dy As Single = (Me.Y1 - Me.Y) \ 2
			Dim p As PointWrapper
			For Each p In Me.m_Points
				p.RotateAt(dx, dy, Me.Rotation)
			Next p
			Me.Rotation = 0
		End If
	End Sub
	''' <summary>
	''' Mirrors point coordinates across the shape's width and/or height, then calls setupSize to
	''' rebuild the bounds and origin.
	''' </summary>
	Public Sub CommitMirror(ByVal xmirr As Boolean, ByVal ymirr As Boolean)
		Dim p As PointWrapper
		For Each p In Me.m_Points
			If xmirr Then
				p.XMirror(Me.Width)
			End If
			If ymirr Then
				p.YMirror(Me.Height)
			End If
		Next p
		Me.setupSize()
	End Sub
	''' <summary>
	''' Compares endpoints by reference in both directions, so A-B and B-A count as the same arc and
	''' no duplicate is added.
	''' </summary>
	Public Sub addArc(ByVal first As PointWrapper, ByVal second As PointWrapper)
		Dim thereis As Boolean = False
		Dim a As GraphArc
		For Each a In Me.Arcs
			If (a.Start Is first And a.End Is second) Or (a.Start Is second And a.End Is first) Then
				thereis = True
				Exit For
			End If
		Next a
		If Not thereis Then
			Me.Arcs.Add(New GraphArc(first, second))
		End If
	End Sub
	''' <summary>
	''' Collects the matching arcs first and removes them afterwards, because removing from a List
	''' while looping over it with For Each throws InvalidOperationException.
	''' </summary>
	Public Sub delArcs(ByVal first As PointWrapper)
		Dim arrs As New ArrayList()
		Dim arc As GraphArc
		For Each arc In Me.Arcs
			If arc.Start Is first Or arc.End Is first Then
				arrs.Add(arc)
			End If
		Next arc
		If Not (arrs Is Nothing) Then
			Dim arc2 As GraphArc
			For Each arc2 In arrs
				Me.Arcs.Remove(arc2)
			Next arc2
		End If
	End Sub
	Public Overrides Sub DeSelect()
		Dim p As PointWrapper
		For Each p In Me.m_Points
			p.Selected = False
		Next p
	End Sub
	''' <summary>
	''' Each point is first deselected, then selected only if its absolute position (relative
	''' coordinate plus origin) lies inside the given rectangle.
	''' </summary>
	Public Overrides Sub [Select](ByVal sX As Integer, ByVal sY As Integer, ByVal eX As Integer, ByVal eY As Integer)
		Dim p As PointWrapper
		For Each p In Me.m_Points
			p.Selected = False
			Dim r As New Rectangle(sX, sY, (eX - sX), (eY - sY))
			Dim p1 As New Point(CInt(p.X + Me.X), CInt(p.Y + Me.Y))
			If r.Contains(p1) Then
				p.Selected = True
			End If
		Next p
	End Sub
	''' <summary>
	''' Clears the ID of every source point, then numbers endpoints from 1 as the arcs are walked,
	''' so a shared endpoint maps to a single copy. Example: arcs A-B and B-C give A=1, B=2, C=3,
	''' and the second arc finds B's copy by ID 2. Only points that appear in some arc end up in the
	''' new graph. The IDs stay set on the source points afterwards.
	''' </summary>
	Public Overrides Function Copy() As Shape
		Dim IDCounter As Integer = 1
		If Not (Me.Points Is Nothing) Then
			Dim p As PointWrapper
			For Each p In Me.m_Points
				p.ID = 0
			Next p
		Else
			Return Nothing
		End If
		Dim pp As New List(Of PointWrapper)()
		Dim arrarcs As New List(Of GraphArc)()
		If Not (Me.Arcs Is Nothing) Then
			Dim arc As GraphArc
			For Each arc In Me.Arcs
				Dim c As PointWrapper = arc.Start
				Dim e As PointWrapper = arc.End
				Dim cc As PointWrapper = Nothing
				Dim ee As PointWrapper = Nothing
				If c.ID > 0 Then
					Dim p As PointWrapper
					For Each p In pp
						If p.ID = c.ID Then
							cc = p
							Exit For
						End If
					Next p
				Else
					c.ID = IDCounter
					IDCounter += 1
					cc = c.Copy()
					cc.ID = c.ID
					pp.Add(cc)
				End If
				If e.ID > 0 Then
					Dim p As PointWrapper
					For Each p In pp
						If p.ID = e.ID Then
							ee = p
							Exit For
						End If
					Next p
				Else
					e.ID = IDCounter
					IDCounter += 1
					ee = e.Copy()
					ee.ID = e.ID
					pp.Add(ee)
				End If
				Dim a1 As New GraphArc(cc, ee)
				arrarcs.Add(a1)
			Next arc
		End If
		Dim G As New Graph(Me.X, Me.Y, Me.X1, Me.Y1, pp, arrarcs)
		G.Copy(DirectCast(Me, FillShape))
		Return G
	End Function
	''' <summary>
	''' Keeps a full copy as the undo snapshot when the shape is selected.
	''' </summary>
	Public Overrides Sub [Select]()
		Me.Undo = Me.Copy()
	End Sub
	''' <summary>
	''' Draws each arc as its own path. The path maps (relative point + origin + dx/dy) times zoom,
	''' then turns about the zoomed centre of the bounding box when Rotation is non-zero. A selected
	''' shape uses a red pen with alpha 120, one unit wider. The fill, the hatch and the outline
	''' apply to each arc path.
	''' </summary>
	Public Overrides Sub Draw(ByVal g As System.Drawing.Graphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
		Using P As New Pen(Me.PenColor, Me.scaledPenWidth(zoom))
			P.DashStyle = Me.DashStyle
			P.DashCap = Me.DashCap

			If Me.Selected Then
				P.Color = Color.Red
				P.Color = FromArgb(P.Color, 120)
				P.Width = (P.Width + 1)
			End If
			Dim arc As GraphArc
			For Each arc In Me.Arcs
				Using pth As New GraphicsPath()
					Dim pa As PointF = arc.GetStartPoint()
					Dim pb As New PointF(((pa.X + Me.X) + dx) * zoom, ((pa.Y + Me.Y) + dy) * zoom)
					pa = arc.GetEndPoint()
					Dim pc As New PointF(((pa.X + Me.X) + dx) * zoom, ((arc.GetEndPoint().Y + Me.Y) + dy) * zoom)
					pth.AddLine(pb, pc)
					If Me.Rotation <> 0 Then
						Using t As New System.Drawing.Drawing2D.Matrix()
							t.RotateAt(Me.Rotation, New PointF(((Me.X + dx) + ((Me.X1 - Me.X) \ 2)) * zoom, ((Me.Y + dy) + ((Me.Y1 - Me.Y) \ 2)) * zoom))
							pth.Transform(t)
						End Using
					End If
					If Me.Filled Then
						Using b As Brush = Me.GetFill(pth, dx, dy, zoom)
							If Not (b Is Nothing) Then
								g.FillPath(b, pth)
							End If
						End Using
					ElseIf (Not (Me.Hatch Is Nothing)) AndAlso Me.Hatch.Enabled Then
						Using fb As New HatchBrush(Me.Hatch.Style, Me.Hatch.Color, Me.FillColor)
							g.FillPath(fb, pth)
						End Using
					End If
					g.DrawPath(P, pth)
				End Using
			Next arc
		End Using
		If Not (Me.Image Is Nothing) Then
			MyBase.DrawImage(g, dx, dy, zoom, Nothing)
		End If
		Me.DrawOutline(g, dx, dy, zoom)
	End Sub
	''' <summary>
	''' The same arc-by-arc rendering as the GDI+ overload, sent to the SvgNet GdiGraphics target.
	''' </summary>
	Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.GdiGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
		Using P As New Pen(Me.PenColor, Me.scaledPenWidth(zoom))
			P.DashStyle = Me.DashStyle
			P.DashCap = Me.DashCap

			If Me.Selected Then
				P.Color = Color.Red
				P.Color = FromArgb(P.Color, 120)
				P.Width = (P.Width + 1)
			End If
			Dim arc As GraphArc
			For Each arc In Me.Arcs
				Using pth As New GraphicsPath()
					Dim pa As PointF = arc.GetStartPoint()
					Dim pb As New PointF(((pa.X + Me.X) + dx) * zoom, ((pa.Y + Me.Y) + dy) * zoom)
					pa = arc.GetEndPoint()
					Dim pc As New PointF(((pa.X + Me.X) + dx) * zoom, ((arc.GetEndPoint().Y + Me.Y) + dy) * zoom)
					pth.AddLine(pb, pc)
					If Me.Rotation <> 0 Then
						Using t As New System.Drawing.Drawing2D.Matrix()
							t.RotateAt(Me.Rotation, New PointF(((Me.X + dx) + ((Me.X1 - Me.X) \ 2)) * zoom, ((Me.Y + dy) + ((Me.Y1 - Me.Y) \ 2)) * zoom))
							pth.Transform(t)
						End Using
					End If
					If Me.Filled Then
						Using b As Brush = Me.GetFill(pth, dx, dy, zoom)
							If Not (b Is Nothing) Then
								g.FillPath(b, pth)
							End If
						End Using
					ElseIf (Not (Me.Hatch Is Nothing)) AndAlso Me.Hatch.Enabled Then
						Using fb As New HatchBrush(Me.Hatch.Style, Me.Hatch.Color, Me.FillColor)
							g.FillPath(fb, pth)
						End Using
					End If
					g.DrawPath(P, pth)
				End Using
			Next arc
		End Using
		If Not (Me.Image Is Nothing) Then
			MyBase.DrawImage(g, dx, dy, zoom, Nothing)
		End If
		Me.DrawOutline(g, dx, dy, zoom)
	End Sub
	''' <summary>
	''' The same arc-by-arc rendering again, sent to the SvgNet SvgGraphics target.
	''' </summary>
	Public Overrides Sub Draw(ByVal g As SvgNet.SvgGdi.SvgGraphics, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)

		Using P As New Pen(Me.PenColor, Me.scaledPenWidth(zoom))
			P.DashStyle = Me.DashStyle
			P.DashCap = Me.DashCap

			If Me.Selected Then
				P.Color = Color.Red
				P.Color = FromArgb(P.Color, 120)
				P.Width = (P.Width + 1)
			End If
			Dim arc As GraphArc
			For Each arc In Me.Arcs
				Using pth As New GraphicsPath()
					Dim pa As PointF = arc.GetStartPoint()
					Dim pb As New PointF(((pa.X + Me.X) + dx) * zoom, ((pa.Y + Me.Y) + dy) * zoom)
					pa = arc.GetEndPoint()
					Dim pc As New PointF(((pa.X + Me.X) + dx) * zoom, ((arc.GetEndPoint().Y + Me.Y) + dy) * zoom)
					pth.AddLine(pb, pc)
					If Me.Rotation <> 0 Then
						Using t As New System.Drawing.Drawing2D.Matrix()
							t.RotateAt(Me.Rotation, New PointF(((Me.X + dx) + ((Me.X1 - Me.X) \ 2)) * zoom, ((Me.Y + dy) + ((Me.Y1 - Me.Y) \ 2)) * zoom))
							pth.Transform(t)
						End Using
					End If
					If Me.Filled Then
						Using b As Brush = Me.GetFill(pth, dx, dy, zoom)
							If Not (b Is Nothing) Then
								g.FillPath(b, pth)
							End If
						End Using
					ElseIf (Not (Me.Hatch Is Nothing)) AndAlso Me.Hatch.Enabled Then
						Using fb As New HatchBrush(Me.Hatch.Style, Me.Hatch.Color, Me.FillColor)
							g.FillPath(fb, pth)
						End Using
					End If
					g.DrawPath(P, pth)
				End Using
			Next arc
		End Using
		If Not (Me.Image Is Nothing) Then
			MyBase.DrawImage(g, dx, dy, zoom, Nothing)
		End If
		Me.DrawOutline(g, dx, dy, zoom)
	End Sub
	Public Overrides Function ToString() As String
		Return Me.ShapeType
	End Function
	''' <summary>
	''' Coordinates are relative to the shape's X/Y origin.
	''' </summary>
	Private m_Points As List(Of PointWrapper)
	''' <summary>
	''' Arcs refer to entries of m_Points by object identity.
	''' </summary>
	Private m_Arcs As List(Of GraphArc)
End Class
