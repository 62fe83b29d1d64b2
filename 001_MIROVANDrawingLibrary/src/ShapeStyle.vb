Imports System.Drawing.Drawing2D
Imports System.ComponentModel

''' <summary>
''' Binary serialization writes the fields, so the base Style must also be marked serializable for
''' instances to round-trip.
''' </summary>
<Serializable()> _
Public Class ShapeStyle
    Inherits Style
    ''' <summary>
    ''' The field initializers still run, so a new instance starts with PenWidth 1.
    ''' </summary>
    Public Sub New()
    End Sub
 
    ''' <summary>
    ''' The pen width defaults to 1. DashStyle and DashCap default to Solid and Flat.
    ''' </summary>
    Private m_PenWidth As Single = 1
    ''' <summary>
    ''' A property grid edits this value through the PenWidthList converter, and the other
    ''' attributes place and label it there.
    ''' </summary>
    <TypeConverter(GetType(PenWidthList))> _
    <Category("Appearance")> _
    <Description("The Pen Width.")> _
    <DisplayName("Pen Width")> _
    Public Overridable Property PenWidth() As Single
        Get
            Return m_PenWidth

        End Get
        Set(ByVal value As Single)
            m_PenWidth = value
            ' The setter raises OnChanged after storing the value, even when the new value equals
            ' the old one.
            OnChanged()
        End Set
    End Property
    Private m_DashStyle As DashStyle
    <Category("Appearance")> _
    <DisplayName("Dash Style")> _
          <Description("The Dash Style.")> _
    Public Overridable Property DashStyle() As DashStyle
        Get
            Return m_DashStyle
        End Get
        Set(ByVal value As DashStyle)
            m_DashStyle = value
            OnChanged()
        End Set
    End Property
    Private m_DashCap As DashCap
    <Category("Appearance")> _
     <DisplayName("Dash Cap")> _
      <Description("The Dash Cap Style.")> _
    Public Overridable Property DashCap() As DashCap
        Get
            Return m_DashCap
        End Get
        Set(ByVal value As DashCap)
            m_DashCap = value
            OnChanged()

        End Set
    End Property
    ''' <summary>
    ''' Zoom below 0.1 is raised to 0.1. Example: PenWidth 2 at zoom 0.05 gives 0.2, and at zoom 1.5
    ''' gives 3.
    ''' </summary>
    Public Function scaledPenWidth(ByVal zoom As Single) As Single

        ' Zero or negative zooms also become 0.1, but a NaN zoom fails this test and passes
        ' through.
        If zoom < 0.1F Then
            zoom = 0.1F
        End If
        ' This reads the overridable property rather than the field, so a subclass override of
        ' PenWidth is scaled.
        Return PenWidth * zoom
    End Function

End Class
