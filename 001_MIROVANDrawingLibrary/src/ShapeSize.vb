' Keeps a shape's bounds as two corners, (X, Y) and (X1, Y1), and derives every size view from
' them: signed pixel width and height, text versions edited through a field selector, and whole
' millimetres through Shape.m_dpix and Shape.m_dpiy. Size setters move only the far corner, raise
' OnChanged, then call endMoveRedim so the start fields match the new bounds. While m_Locked is
' set, the setters here change no coordinates, though the text setters still keep the text they
' were given.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
<Serializable()> _
Public Class ShapeSize
    Inherits ShapeStyle
    Private m_WidthStr, m_HeightStr As String
    ''' <summary>
    ''' With X and Y left at zero, this gives a 100 by 100 shape at the origin.
    ''' </summary>
    Public Sub New()
        X1 = 100
        Y1 = 100
    End Sub
    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        Me.X = x
        Me.Y = y
        Me.X1 = x1
        Me.Y1 = y1
    End Sub
    <Category("Size")> _
    <RefreshProperties(RefreshProperties.All)> _
   <Description("The Width of the Shape in Pixels.")> _
    Public Overridable Property Width() As Integer
        Get
            ' The width is signed: if X1 lies left of X it is negative, and HasSize then reports
            ' no size.
            Return X1 - X
        End Get
        Set(ByVal value As Integer)
            If Not m_Locked Then

                ' X stays fixed, so X = 10 with a value of 50 sets X1 to 60.
                X1 = X + value
                OnChanged()
                Call endMoveRedim()
            End If
        End Set
    End Property
    <Category("Size")> _
   <DisplayName("Width Str")> _
    <Editor(GetType(FieldSelector), GetType(System.Drawing.Design.UITypeEditor))> _
   <RefreshProperties(RefreshProperties.All)> _
    <Description("The Width of the Shape as a String in Pixels.")> _
    Public Overridable Property WidthStr() As String
        Get
            Return m_WidthStr
        End Get
        Set(ByVal value As String)
            ' The text is stored even when locked or not numeric, so the getter returns the last
            ' text given, not the current width.
            m_WidthStr = value
            If Not m_Locked Then
                If IsNumeric(value) Then
                    ' Val yields a Double, which the assignment rounds to an Integer before it
                    ' goes through Width.
                    Dim X As Integer = Val(value)
                    Width = X
                End If

            End If
        End Set
    End Property
    <Category("Size")> _
    <RefreshProperties(RefreshProperties.All)> _
    <Description("The Height of the Shape in Pixels.")> _
    Public Overridable Property Height() As Integer
        Get
            Return Y1 - Y
        End Get
        Set(ByVal value As Integer)
            If Not m_Locked Then

                Y1 = Y + value
                OnChanged()
                Call endMoveRedim()
            End If
        End Set
    End Property
    <Category("Size")> _
    <DisplayName("Height Str")> _
    <Editor(GetType(FieldSelector), GetType(System.Drawing.Design.UITypeEditor))> _
    <RefreshProperties(RefreshProperties.All)> _
    <Description("The Height of the Shape as a String in Pixels.")> _
    Public Overridable Property HeightStr() As String
        Get
            Return m_HeightStr
        End Get
        Set(ByVal value As String)
            m_HeightStr = value
            If Not m_Locked Then
                If IsNumeric(value) Then
                    Dim Y As Integer = Val(value)
                    Height = Y
                End If
            End If
        End Set
    End Property
    <Category("Dimension")> _
    <DisplayName("Width mm")> _
    <RefreshProperties(RefreshProperties.All)> _
   <Description("The Width of the Shape in Millimetres.")> _
    Public Property Width_mm() As Double
        Get
            ' Converts pixels to whole millimetres: at 96 per inch, 200 pixels gives 200 / 96 *
            ' 25.4 = 52.9, truncated to 52.
            Dim R As Double = Math.Abs(X1 - X)
            R /= Shape.m_dpix
            R *= 25.4
            Return Math.Truncate(R)
        End Get
        Set(ByVal value As Double)
            ' Scales through the current pixel-to-millimetre ratio. For example, width 200 at 52
            ' mm gives 3.846, so 100 mm sets the width to 385. Below 1 mm the ratio stays 0 and
            ' the width becomes 0.
            Dim RATIO As Double = 0
            If Width_mm > 0 Then
                RATIO = Width / Width_mm
            End If
            If Not m_Locked Then
                Width = value * RATIO
            End If
        End Set
    End Property
    <Category("Dimension")> _
    <DisplayName("Height mm")> _
    <RefreshProperties(RefreshProperties.All)> _
    <Description("The Height of the Shape in Millimetres.")> _
    Public Property Height_mm() As Double
        Get
            Dim R As Double = Math.Abs(Y1 - Y)
            R /= Shape.m_dpiy
            R *= 25.4
            ' Same conversion as Width_mm, but using the vertical resolution.
            Return CInt(Math.Truncate(R))
        End Get
        Set(ByVal value As Double)
            Dim RATIO As Double = 0
            If Height_mm > 0 Then
                RATIO = Height / Height_mm
            End If
            If Not m_Locked Then
                Height = value * RATIO
            End If
        End Set
    End Property

    <XmlIgnore()> _
     <Browsable(False)> _
    Public ReadOnly Property HasSize() As Boolean
        Get
            If Width <= 0 OrElse Height <= 0 Then
                Return False
            End If
            Return True
        End Get
    End Property
    ''' <summary>
    ''' Snapshots the current corners into the start fields, which then serve as the reference after
    ''' each size change.
    ''' </summary>
    Public Overridable Sub endMoveRedim()
        startX = X
        startY = Y
        startX1 = X1
        startY1 = Y1
    End Sub
    Protected Function GetDimX() As Single
        ' Half the gap between the diagonal and the side: width 300 and height 400 give a 500
        ' diagonal, so GetDimX returns 100 and GetDimY returns 50.
        Dim Hyp As Double = Math.Sqrt(Math.Pow(Width, 2) + Math.Pow(Height, 2))
        Return CSng(Hyp - Width) / 2
    End Function
    Protected Function GetDimY() As Single
        Dim Hyp As Double = Math.Sqrt(Math.Pow(Width, 2) + Math.Pow(Height, 2))
        Return CSng(Hyp - Height) / 2
    End Function
    ''' <summary>
    ''' When True, the size setters in this class leave the coordinates unchanged.
    ''' </summary>
    Protected m_Locked As Boolean
    Protected X, Y, X1, Y1 As Integer
    Protected startX, startY, startX1, startY1 As Integer
End Class
