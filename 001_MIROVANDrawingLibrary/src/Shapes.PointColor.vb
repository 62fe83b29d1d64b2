' A PointWrapper that also carries a Color. All three constructors hand their coordinates straight
' to the base. Copy builds a new point from X and Y and then sets its color.
Imports System.Drawing


<System.Serializable()> _
Public Class PointColor
    Inherits PointWrapper


    Sub New(ByVal Point As Point)
        MyBase.New(Point)
    End Sub

    Sub New(ByVal x As Int32, ByVal y As Int32)
        MyBase.New(x, y)
    End Sub

    Sub New(ByVal x As Single, ByVal y As Single)
        MyBase.New(x, y)
    End Sub


    ''' <summary>
    ''' Holds Color.Empty until the Color property is set.
    ''' </summary>
    Private m_Color As System.Drawing.Color

    <System.ComponentModel.Category("Point")> _
    <System.ComponentModel.Description("The Point Color.")> _
    Public Property Color() As Color
        Get
            Return m_Color
        End Get
        Set(ByVal Value As Color)
            m_Color = Value
        End Set
    End Property


    Function Copy() As PointColor
        ' The copy takes X and Y, then the Color of this point.
        Dim p As New PointColor(X, Y)
        p.Color = m_Color
        Return p
    End Function


End Class
