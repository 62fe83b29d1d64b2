' Holds an array of colours and an array of their positions for gradient fills, both editable in a
' property grid, and converts implicitly to the GDI+ ColorBlend so brushes can take it directly;
' IsEmpty and ToString summarize how much each array holds.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Xml.Serialization

<Serializable(), TypeConverter(GetType(ExpandableObjectConverter))> Public Class ColorBlend

    Private m_Colors() As Color
    <Category("Color Blend"), Description("The Positions of the Color Blend."), DisplayName("Positions")> Public Property Positions() As Single()
    <Category("Color Blend"), Description("The Colors of the Color Blend."), DisplayName("Colors")> Public Property Colors() As Color()
        Get
            Return m_Colors
        End Get
        Set(ByVal value As Color())
            m_Colors = value
        End Set
    End Property
    ''' <summary>
    ''' True when either array is Nothing or both are empty; one empty array beside a non-empty one
    ''' counts as not empty. It is derived, so it is kept out of XML and hidden from the grid.
    ''' </summary>
    <XmlIgnore(), Browsable(False)> Public ReadOnly Property IsEmpty() As Boolean
        Get
            If Colors IsNot Nothing AndAlso Positions IsNot Nothing Then
                If (Colors.Length = 0 AndAlso Positions.Length = 0) = True Then Return True
            Else
                Return True
            End If
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The GDI+ colour blend with the same colours and positions, for the brushes.
    ''' </summary>
    Public Shared Widening Operator CType(ByVal value As ColorBlend) As Drawing2D.ColorBlend
        Dim b As New Drawing2D.ColorBlend
        b.Colors = value.Colors
        b.Positions = value.Positions
        Return b
    End Operator

    ''' <summary>
    ''' Gives both lengths as "positions,colors", using 0 for a missing array: 3 positions and no
    ''' colours give "3,0".
    ''' </summary>
    Public Overrides Function ToString() As String
        If Positions IsNot Nothing AndAlso Colors IsNot Nothing Then Return Positions.Length & "," & Colors.Length
        If Positions IsNot Nothing Then Return Positions.Length & ",0"
        If Colors IsNot Nothing Then Return "0," & Colors.Length
        Return "0,0"
    End Function
End Class
