' Holds the designer-editable drawing settings for a report graphics item: pixel size,
' antialiasing mode, compositing quality, rotation angle, border and background image. Each
' property reads and writes one private field with no checks, so whatever the property grid or a
' deserializer assigns is stored as given. The attributes decide how each setting is shown in the
' grid and whether it is written by XML serialization.
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms
Imports System.Xml.Serialization

Imports MIROVAN.DataReportEngine.ReportCondition

Namespace DataReportEngine
	''' <summary>
	''' Report Graphics Base
	''' </summary>
	<Serializable(), XmlRoot( "ReportGraphicsBase" ), XmlType( TypeName:="ReportGraphicsBase")>
	Public Class ReportGraphicsBase
		Inherits ReportBaseContext

		''' <summary>
		''' Starts false to match the DefaultValue(false) on Background; if one changes without the
		''' other, the grid's default display and reset fall out of step.
		''' </summary>
		Private _enableBackground As Boolean = false
		Private _backgroundImage As String = String.Empty
		''' <summary>
		''' These fields have no initializer, so they hold their type's default until a setter runs,
		''' and readers must allow for that.
		''' </summary>
		Private _backgroundURI As DataURIBuilder
		Private _border As Border
		''' <summary>
		''' Rotation starts at zero degrees of turn, and the setter stores any Single without
		''' bounding it to a range.
		''' </summary>
		Private _rotation As Single = 0
		''' <summary>
		''' Both rendering settings default to HighQuality rather than to the framework's Default
		''' members.
		''' </summary>
		Private _smooth As SmoothingMode = SmoothingMode.HighQuality
		Private _quality As CompositingQuality = CompositingQuality.HighQuality
		Private _size As ReportDrawing.Size

		''' <summary>
		''' Report Graphics Base Size
		''' </summary>
		<Browsable(true), Category("Design"), Description("The Size in Pixels."), DisplayName("Size")>
		Public Property Size() As ReportDrawing.Size
			Get
				Return Me._size
			End Get
			Set
				Me._size = Value
			End Set
		End Property

		''' <summary>
		''' Report Graphics Base Smoothing
		''' </summary>
		<Category("Design"), Browsable(true), DisplayName("Smoothing"), Description("Specifies whether smoothing (antialiasing) is applied to lines and curves and the edges of filled areas.")>
		Public Property Smoothing() As SmoothingMode
			Get
				Return Me._smooth
			End Get
			Set
				Me._smooth = Value
			End Set
		End Property

		''' <summary>
		''' Graphics Background
		''' </summary>
		<Category("Background"), DisplayName("Background Enabled"), DefaultValue(false), Browsable(true), Description("Enable to Draw a Background Image.")>
		Public Property Background() As Boolean
			Get
				Return Me._enableBackground
			End Get
			Set
				Me._enableBackground = Value
			End Set
		End Property

		''' <summary>
		''' Graphics Background Image
		''' </summary>
		<Browsable(false)>
		Public Property BackgroundImage() As String
			Get
				' Hidden from the grid but not marked XmlIgnore, so this string is still written
				' by XML serialization.
				Return Me._backgroundImage
			End Get
			Set
				Me._backgroundImage = Value
			End Set
		End Property

		''' <summary>
		''' Graphics Background
		''' </summary>
		<Category("Background"), DisplayName("Background URI File"), XmlIgnore(), Editor(GetType(UIImageFilenameEditor),GetType(UITypeEditor)), Description("The Location of the Background Image File as a Literal URI."), RefreshProperties(RefreshProperties.All)>
		Public Property BackgroundURI() As DataURIBuilder
			Get
				' XmlIgnore keeps this value out of XML output, so it does not survive a save and
				' load through XmlSerializer. RefreshProperties.All makes the grid re-read every
				' property after an edit.
				Return Me._backgroundURI
			End Get
			Set
				Me._backgroundURI = Value
			End Set
		End Property

		''' <summary>
		''' Graphics Rotation
		''' </summary>
		<Category("Design"), DisplayName("Rotation"), Browsable(true), Description("The Rotation Angle for the Graphics."), RefreshProperties(RefreshProperties.Repaint)>
		Public Property Rotation() As Single
			Get
				Return Me._rotation
			End Get
			Set
				Me._rotation = Value
			End Set
		End Property

		''' <summary>
		''' Graphics Quality
		''' </summary>
		<Browsable(true), Category("Design"), Description("The Graphics compositing Quality."), NotifyParentProperty(true)>
		Public Property Quality() As CompositingQuality
			Get
				Return Me._quality
			End Get
			Set
				Me._quality = Value
			End Set
		End Property

		''' <summary>
		''' Graphics Border
		''' </summary>
		<Browsable(true), Category("Design"), Description("The Graphics Border properties."), RefreshProperties(RefreshProperties.Repaint)>
		Public Property Border() As Border
			Get
				Return Me._border
			End Get
			Set
				' RefreshProperties.Repaint makes the grid redraw after an edit to the border.
				Me._border = Value
			End Set
		End Property

	End Class
End Namespace
