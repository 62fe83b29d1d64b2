' Holds the warp settings for a shape: an on/off flag, a WarpMode, a flatness value, a list of
' destination points and a source rectangle. These match the parameters of GraphicsPath.Warp. Each
' property setter calls OnChanged from Element, except Points, which is an auto-property edited
' through ScreenCollectionEditor. ToPointArray turns the point wrappers into a PointF array. Copy
' gives a warp that shares no points with this one.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.Drawing.Drawing2D

<Serializable(), TypeConverterAttribute(GetType(ExpandableObjectConverter))>
Public Class Warp
	Inherits Element

	Private m_Enabled As Boolean
	<DescriptionAttribute("Enable the Shape Warp."),
	CategoryAttribute("Warp"),
	DisplayName("Enabled")>
	Public Property Enabled() As Boolean
		Get
			Return m_Enabled
		End Get
		Set(ByVal Value As Boolean)
			m_Enabled = Value
			OnChanged()
		End Set
	End Property

	Private m_WarpMode As WarpMode
	<DescriptionAttribute("The Shape Warp Mode."),
	CategoryAttribute("Warp"),
	DisplayName("Mode")>
	Public Property WarpMode() As WarpMode
		Get
			Return m_WarpMode
		End Get
		Set(ByVal Value As WarpMode)
			m_WarpMode = Value
			OnChanged()
		End Set
	End Property

	Private m_Flatness As Single
	<DescriptionAttribute("The Shape Warp Flatness."),
	CategoryAttribute("Warp"),
	DisplayName("Flatness")>
	Public Property Flatness() As Single
		Get
			Return m_Flatness
		End Get
		Set(ByVal Value As Single)
			m_Flatness = Value
			OnChanged()
		End Set
	End Property

	<EditorAttribute(GetType(ScreenCollectionEditor), GetType(System.Drawing.Design.UITypeEditor))>
	Public Property Points() As Elements(Of PointWrapper) = New Elements(Of PointWrapper)

	Private m_Rect As RectangleF
	<DescriptionAttribute("The Shape Warp Source Rectangle."),
	CategoryAttribute("Warp"),
	TypeConverter(GetType(RectangleFConverter)),
	DisplayName("Rectangle")>
	Public Property Rect() As RectangleF
		Get
			Return m_Rect
		End Get
		Set(ByVal Value As RectangleF)
			m_Rect = Value
			OnChanged()
		End Set
	End Property

	<BrowsableAttribute(False),
	XmlIgnore()>
	Public ReadOnly Property IsEmpty() As Boolean
		Get
			' The warp counts as empty unless it has at least one point and its rectangle is not
			' empty.
			If Not Me.Points Is Nothing AndAlso Me.Points.Count > 0 Then
				If Not Me.Rect.IsEmpty Then
					Return False
				End If
			End If
			Return True
		End Get
	End Property

	Public Function ToPointArray() As PointF()
		Dim pts As New List(Of PointF)
		' With no points, or a null collection, this returns an empty array and never Nothing.
		If Not Me.Points Is Nothing AndAlso Me.Points.Count > 0 Then
			For Each p As PointWrapper In Me.Points
				pts.Add(p.Point)
			Next
		End If
		Return pts.ToArray
	End Function

	Public Overloads Function Copy() As Warp
		Dim nWarp As New Warp()
		With nWarp
			' The copy gets its own Points collection, so edits to one warp's points do not show in
			' the other.
			If Not Me.Points Is Nothing Then
				For Each p As PointWrapper In Me.Points
					.Points.Add(New PointWrapper(p.X, p.Y))
				Next
			End If
			' RectangleF is a structure, so the rectangle is copied by value. Setting each
			' property here also raises OnChanged on the new warp.
			.Rect = Me.Rect
			.Flatness = Me.Flatness
			.WarpMode = Me.WarpMode
			.Enabled = Me.Enabled
		End With
		Return nWarp
	End Function


	Public Overrides Function ToString() As String
		' The summary text is only the Enabled flag, "True" or "False".
		Return Enabled.ToString
	End Function

End Class
