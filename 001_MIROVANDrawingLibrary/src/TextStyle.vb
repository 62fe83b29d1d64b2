' Holds the appearance settings for drawn text: font, fill on or off, fill color, gradient, hatch
' and shadow. Each public setter stores its value and then calls OnChanged, inherited from
' ShapeStyle. Font and FillColor are marked XmlIgnore, so XML serialization carries them as text
' through FontString and FillColorString instead. Those string setters write the field directly
' and do not call OnChanged. Copy builds a new style with its own gradient, hatch and shadow
' objects, but it assigns the same Font object.
Imports System.Drawing
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing.Imaging

Imports System.Windows.Forms
Imports System.Xml.Serialization
Imports System.Math
Imports System.Drawing.Drawing2D

<Serializable()>
Public Class TextStyle
	Inherits ShapeStyle

	Private m_Font As New Font(FontFamily.GenericSerif, 12)
	<XmlIgnore()>
	<CategoryAttribute("Appearance"),
	DescriptionAttribute("The Shape Text Font."),
	DisplayName("Font")>
	Public Property Font() As Font
		Get
			Return m_Font
		End Get
		Set(ByVal value As Font)
			m_Font = value
			OnChanged()
		End Set
	End Property

	Private m_Filled As Boolean = True
	<CategoryAttribute("Appearance"),
	DescriptionAttribute("The Text is Filled or Unfilled.")>
	Public Property Filled() As Boolean
		Get
			Return m_Filled
		End Get
		Set(ByVal value As Boolean)
			m_Filled = value
			OnChanged()
		End Set
	End Property

	Private m_FillColor As Color = Color.Black
	<CategoryAttribute("Appearance"),
	DescriptionAttribute("The Text Fill Color."),
	DisplayName("Fill Color"), XmlIgnore()>
	Public Property FillColor() As Color
		Get
			Return m_FillColor
		End Get
		Set(ByVal value As Color)
			m_FillColor = value
			OnChanged()
		End Set
	End Property

	<Browsable(False)>
	Public Property FillColorString() As String
		Get
			' Written as an HTML color string by Util. The setter parses it back with
			' ColorTranslator.FromHtml.
			Return Util.GetHTMLColorString(m_FillColor)
		End Get
		Set(ByVal value As String)
			m_FillColor = ColorTranslator.FromHtml(value)
		End Set
	End Property

	Private m_Gradient As New Gradient
	<CategoryAttribute("Appearance"),
	DescriptionAttribute("The Text Linear Gradient Color."),
	DisplayName("Gradient")>
	Public Property Gradient() As Gradient
		Get
			Return m_Gradient
		End Get
		Set(ByVal value As Gradient)
			m_Gradient = value
			OnChanged()
		End Set
	End Property


	Private m_Hatch As New Hatch
	<CategoryAttribute("Appearance"),
	DescriptionAttribute("The Shape is Filled with a Hatch Pattern.")>
	Public Property Hatch() As Hatch
		Get
			Return m_Hatch
		End Get
		Set(ByVal value As Hatch)
			m_Hatch = value
			OnChanged()
		End Set
	End Property

	Private m_Shadow As New Shadow
	<CategoryAttribute("Appearance"),
	DescriptionAttribute("Enable the Shape Shadow."),
	DisplayName("Shadow")>
	Public Property Shadow() As Shadow
		Get
			Return m_Shadow
		End Get
		Set(ByVal value As Shadow)
			m_Shadow = value
			OnChanged()
		End Set
	End Property

	<RefreshProperties(RefreshProperties.All),
	Browsable(False)>
	Public Overloads Property FontString() As String
		Get
			If Not m_Font Is Nothing Then
				' Uses the registered Font TypeConverter, so the text can be turned back into a
				' Font by the setter below. A null font gives an empty string.
				Dim cvt As TypeConverter = TypeDescriptor.GetConverter(GetType(Font))
				Return cvt.ConvertToString(m_Font)
			Else
				Return String.Empty
			End If
		End Get
		Set(ByVal value As String)
			' A null or empty string leaves the current font as it is. A string the converter
			' cannot parse falls into the empty Catch, and that also leaves the font unchanged.
			If Not String.IsNullOrEmpty(value) Then
				Try
					Dim cvt As TypeConverter = TypeDescriptor.GetConverter(GetType(Font))
					m_Font = DirectCast(cvt.ConvertFromString(value), Font)
				Catch ex As Exception
				End Try
			End If
		End Set
	End Property

	Public Overloads Function Copy() As TextStyle
		Dim nStyles As New TextStyle
		With nStyles
			.Font = m_Font
			.Filled = m_Filled
			.FillColor = m_FillColor
			' The nested hatch, gradient and shadow are copied, so the new style can be edited
			' without changing this one. Any part that is null becomes a fresh default object.
			If Not m_Hatch Is Nothing Then
				.Hatch = m_Hatch.Copy
			Else
				.Hatch = New Hatch
			End If
			If Not m_Gradient Is Nothing Then
				.Gradient = m_Gradient.Copy
			Else
				.Gradient = New Gradient
			End If
			If Not m_Shadow Is Nothing Then
				.Shadow = m_Shadow.Copy
			Else
				.Shadow = New Shadow
			End If
		End With
		Return nStyles
	End Function

	Public Overrides Function ToString() As String
		' Shows the font only, or an empty string when there is no font.
		If m_Font Is Nothing Then Return String.Empty
		Return m_Font.ToString
	End Function
End Class
