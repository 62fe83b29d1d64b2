' Adds to ImageBox a Clipped flag, on by default from both constructors, that derived shapes such
' as Clock read while drawing to cut their image to an ellipse.
Imports SvgNet, SvgNet.SvgGdi
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Windows.Forms.PictureBox

<Serializable()> Public Class ClippedImage
    Inherits ImageBox

    Private m_Clipped As Boolean

    Public Sub New()
        MyBase.New()
        m_Clipped = True
    End Sub

    Public Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        m_Clipped = True
    End Sub

    <Description("The Shape Image is Clipped."), Category("Appearance")> Public Property Clipped() As Boolean
        Get
            Return m_Clipped
        End Get
        Set(ByVal Value As Boolean)
            ' Every assignment calls OnChanged, even when the value does not change.
            m_Clipped = Value
            OnChanged()
        End Set
    End Property

End Class
