' A pie-slice shape built on Curve, cut from the ellipse inscribed in the box from (X, Y) to (X1,
' Y1) and running from StartAngle through SweepAngle degrees. Both constructors set the default
' angles through Initialize before calling endMoveRedim. AddGp appends the slice to a caller's
' GraphicsPath, offset by dx, dy and scaled by zoom, then lets Curve add its own figures to the
' same path.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Drawing.Design

<System.Serializable()> _
Public Class Pie
    Inherits Curve


#Region " Constructors "

    Sub New()
        Initialize()
        endMoveRedim()
    End Sub

    Sub New(ByVal x As Int32, ByVal y As Int32, ByVal x1 As Int32, ByVal y1 As Int32)
        MyBase.new(x, y, x1, y1)
        Initialize()
        endMoveRedim()
    End Sub

#End Region



#Region " Methods "

    Public Sub Initialize()
        ' Defaults give a slice from 10 to 60 degrees.
        StartAngle = 10
        SweepAngle = 50
    End Sub

#End Region



#Region " Properties "

    Private _StartAngle As Single
    <Category("Pie")> _
     <DisplayName("Start Angle")> _
     <System.ComponentModel.Description("The Start Angle for the Pie section, measured in degrees clockwise from the x-axis.")> _
     Public Property StartAngle() As System.Single
        Get
            Return _StartAngle
        End Get
        Set(ByVal Value As System.Single)
            _StartAngle = Value
        End Set
    End Property

    Private _SweepAngle As Single
    <Category("Pie")> _
     <DisplayName("Sweep Angle")> _
     <System.ComponentModel.Description("The Sweep Angle between Start Angle and the end of the Pie section, measured in degrees clockwise from Start Angle.")> _
    Public Property SweepAngle() As System.Single
        Get
            Return _SweepAngle
        End Get
        Set(ByVal Value As System.Single)
            _SweepAngle = Value
        End Set
    End Property

#End Region

    Public Overrides Sub AddGp(ByVal gp As GraphicsPath, ByVal dx As Integer, ByVal dy As Integer, ByVal zoom As Single)
        ' Only the corner is offset; width and height are differences, so dx and dy cancel.
        ' Example: X=10, X1=30, dx=5, zoom=2 gives left 30 and width 40. The angles are not scaled
        ' by zoom.
        gp.AddPie((X + dx) * zoom, (Y + dy) * zoom, (X1 - X) * zoom, (Y1 - Y) * zoom, StartAngle, SweepAngle)
        MyBase.AddGp(gp, dx, dy, zoom)
    End Sub

    <DisplayName("Type")> _
<System.ComponentModel.Description("The Type of Shape.")> _
    <Category("Shape")> _
    Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Pie"
        End Get
    End Property

    Public Overrides Function ToString() As String
        ' Lists and grids that call ToString show the type name "Pie".
        Return ShapeType
    End Function

End Class
