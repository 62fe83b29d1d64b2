' Draws a triangle inside the shape's bounding box, with its apex at the top center and its base
' along the bottom edge. AddGp adds the outline to a GraphicsPath as a polygon built by GetPoints,
' with each point scaled by zoom. Copy builds a new triangle with the same corners and hands the
' rest to the base Copy(source, target). Select keeps such a copy in Undo, so the shape's state
' before the selection can be restored.
Imports System.Drawing

<Serializable()>
Public Class Triangle
	Inherits FillShape

	Public Sub New()
		MyBase.New()
		endMoveRedim()
	End Sub
	Public Sub New(ByVal x As Int32,
				   ByVal y As Int32,
				   ByVal x1 As Int32,
				   ByVal y1 As Int32)
		MyBase.New(x, y, x1, y1)
		endMoveRedim()
	End Sub


	<System.ComponentModel.DescriptionAttribute("The Type of Shape."),
	System.ComponentModel.DisplayNameAttribute("Type"),
	System.ComponentModel.CategoryAttribute("Shape")>
	Public Overrides ReadOnly Property ShapeType() As String
		Get
			Return "Triangle"
		End Get
	End Property

	Public Overrides Function Copy() As Shape
		Dim ns As New Triangle(Me.X, Me.Y, Me.X1, Me.Y1)
		Copy(Me, ns)
		Return ns
	End Function

	Public Overrides Sub [Select]()
		Me.Undo = Me.Copy
	End Sub

	Public Overrides Sub AddGp(ByVal gp As Drawing2D.GraphicsPath,
							   ByVal dx As Int32,
							   ByVal dy As Int32, ByVal zoom As Single)
		Dim pts() As Point = GetPoints(zoom)
		gp.AddPolygon(pts)
	End Sub


	Public Function GetPoints(ByVal zoom As Single) As Point()
		Dim list As New List(Of Point)
		Dim adj, p As Point
		' Holds four points, because the apex is repeated at the end to close the outline.
		' Example: X=0, Y=0, Width=10, Height=6 gives (5,0), (10,6), (0,6), (5,0). Each coordinate
		' is then multiplied by zoom and rounded by CInt.
		Dim arr(3) As Point
		arr(0) = New Point(CInt(X + Me.Width / 2), Me.Y)
		arr(1) = New Point(Me.X + Me.Width, Me.Y + Me.Height)
		arr(2) = New Point(Me.X, Me.Y + Me.Height)
		arr(3) = New Point(CInt(X + Me.Width / 2), Me.Y)
		For Each adj In arr
			p = New Point(CInt(adj.X * zoom),
						  CInt(adj.Y * zoom))
			list.Add(p)
		Next
		Return list.ToArray
	End Function


	Public Overrides Function ToString() As String
		Return Me.ShapeType
	End Function

End Class
