' Holds the hatch fill settings for a shape: background color, pen color and HatchStyle pattern,
' matching the three inputs of a GDI+ HatchBrush. Each Color is paired with a String property so
' XML serialization can skip the Color and write the string, and NotifyParentProperty lets
' property-grid edits refresh the owning shape's Hatch entry. PropertyChanged lets an owner
' holding it WithEvents react to changes.
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing


Namespace EnhControls


''' <summary>
''' Serializable allows binary serialization of the object, and the TypeConverter attribute tells
''' the property grid which converter to use when displaying and editing a Hatch.
''' </summary>
<System.SerializableAttribute(), _
TypeConverterAttribute(GetType(Converters.HatchConverter))> _
Public Class Hatch
    Inherits BaseProperties


    Private PenColorstr As String
    Private background As String

    Private mcol_backColor As Color
    Private mcol_penColor As Color
    Private mhs_Style As HatchStyle


    ''' <summary>
    ''' Sets the defaults through the public properties, so any setter logic runs, whereas the
    ''' overloads below write the backing fields directly and skip the setters.
    ''' </summary>
    Public Sub New()
        Me.BackColor = Color.WhiteSmoke
        Me.PenColor = Color.CadetBlue
        Me.Style = System.Drawing.Drawing2D.HatchStyle.Cross
    End Sub

    ''' <summary>
    ''' Assigns the backing fields without going through the setters, so PropertyChanged is not
    ''' raised while the object is being built.
    ''' </summary>
    Public Sub New(ByVal _backColor As Color, ByVal _penColor As Color, ByVal _Style As HatchStyle)
        Me.mcol_backColor = _backColor
        Me.mcol_penColor = _penColor
        Me.mhs_Style = _Style

    End Sub

    ''' <summary>
    ''' Writes the same three fields as the overload above.
    ''' </summary>
    Public Sub New(ByVal Visible As Boolean, ByVal _backColor As Color, ByVal _penColor As Color, ByVal _Style As HatchStyle)
        Me.mcol_backColor = _backColor
        Me.mcol_penColor = _penColor
        Me.mhs_Style = _Style

    End Sub


    ''' <summary>
    ''' XmlIgnore keeps the Color out of XmlSerializer output; PenColorString below is the public
    ''' read/write member left for it to write.
    ''' </summary>
    <System.ComponentModel.DisplayName("Pen Color"), System.Xml.Serialization.XmlIgnore(), System.ComponentModel.Browsable(True), System.ComponentModel.NotifyParentProperty(True), System.ComponentModel.Description("The Pen Color for the Shape Hatch.")> Public Property PenColor() As Color
        Set(ByVal e As Color)

        End Set
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Browsable(False) hides this string form from the property grid, so users edit only the Color
    ''' version.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Property PenColorString() As String
        Set(ByVal e As String)

        End Set
        Get
            Return Nothing
        End Get
    End Property

    <System.Xml.Serialization.XmlIgnore(), System.ComponentModel.NotifyParentProperty(True),
    System.ComponentModel.Description("The Back Color for the Shape Hatch."),
    System.ComponentModel.Browsable(True),
    System.ComponentModel.DisplayName("Back Color")>
    Public Property BackColor() As Color
        Set(ByVal e As Color)

        End Set
        Get
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Hidden from the property grid as the string companion of BackColor, while BackColor itself
    ''' is excluded from XML by XmlIgnore.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Property BackColorString() As String
        Set(ByVal e As String)

        End Set
        Get
            Return Nothing

        End Get
    End Property

    ''' <summary>
    ''' NotifyParentProperty(True) makes a change here in the property grid refresh the parent
    ''' entry, so the owning shape's Hatch row updates.
    ''' </summary>
    <System.ComponentModel.Browsable(True), System.ComponentModel.NotifyParentProperty(True),
    System.ComponentModel.DisplayName("Style"),
    System.ComponentModel.Description("The Style for the Shape Hatch.")> Public Property Style() As HatchStyle
        Set(ByVal e As HatchStyle)

        End Set
        Get
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' Carries the Hatch instance as sender, so one handler can serve several hatches.
    ''' </summary>
    Public Event PropertyChanged(ByVal sender As Hatch)

End Class
End Namespace
