' Defines the Curve shape as a FillShape with two grid-editable path settings, Flatten and
' Flatness, and reports its type as "Curve". Both constructors finish with endMoveRedim; the
' parameterless one relies on the base class's default constructor, which VB calls implicitly.
Imports SvgNet, SvgNet.SvgGdi
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Drawing.Imaging
Imports System.Drawing.Image
Imports System.Windows.Forms.PictureBox
Imports System.IO

<Serializable()> Public Class Curve
    Inherits FillShape

    Sub New()
        endMoveRedim()
    End Sub

    Sub New(ByVal x As Integer, ByVal y As Integer, ByVal x1 As Integer, ByVal y1 As Integer)
        MyBase.New(x, y, x1, y1)
        endMoveRedim()
    End Sub

#Region "Curve Properties "

#Region "Flatten Properties "

    ''' <summary>
    ''' These setters store the value without calling OnChanged, so setting them raises no change
    ''' notification of their own.
    ''' </summary>
    <DisplayName("Flatten"), Category("Shape"), Description("Flatten each curve in the Shape path into a sequence of connected line segments.")> Public Property Flatten() As Boolean
        Get
            Return m_Flatten
        End Get
        Set(ByVal Value As Boolean)
            m_Flatten = Value
        End Set
    End Property

    <Category("Shape"), DisplayName("Flatness"), Description("The Flatness value will increase the number of line segments in the approximation.")> Public Property Flatness() As Single
        Get
            Return m_Flatness
        End Get
        Set(ByVal Value As Single)
            m_Flatness = Value
        End Set
    End Property

#End Region

#Region "Curve Type "
    <DisplayName("Type"), Description("The Type of Shape."), Category("Shape")> Public Overrides ReadOnly Property ShapeType() As String
        Get
            Return "Curve"
        End Get
    End Property
#End Region

#End Region 'Curve Properties

End Class
