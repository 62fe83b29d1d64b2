' A mutable point with Double coordinates. Empty stands for "no point", with both coordinates set
' to NaN. NaN never equals NaN, so the = operator first compares the coordinates and then treats
' two empty points as equal; <> and Equals both go through =. Point narrows the coordinates to a
' single-precision PointF.
Imports System.Drawing
Public Structure UnitPoint
    Private m_x As Double
    Private m_y As Double
    Public Shared Empty As New UnitPoint
    ''' <summary>
    ''' The shared constructor sets Empty to NaN. A point made with New UnitPoint and no arguments
    ''' is (0,0), which is not empty.
    ''' </summary>
    Shared Sub New()
        Empty.m_x = Double.NaN
        Empty.m_y = Double.NaN
    End Sub
    Public Sub New(ByVal x As Double, ByVal y As Double)
        m_x = x
        m_y = y
    End Sub
    Public Sub New(p As PointF)
        m_x = p.X
        m_y = p.Y
    End Sub

    Public Shared Operator =(left As UnitPoint, right As UnitPoint) As Boolean
        If left.X = right.X AndAlso left.Y = right.Y Then
            Return True
        Else
            ' Two Empty points fail the coordinate test because of NaN, so they are matched here.
            ' A point with just one NaN coordinate is not empty, so it equals no point, not even
            ' itself.
            If left.IsEmpty AndAlso right.IsEmpty Then
                Return True
            Else
                Return False
            End If
        End If
    End Operator
    Public Shared Operator <>(left As UnitPoint, right As UnitPoint) As Boolean
        Return Not left = right
    End Operator
    Public Shared Operator +(left As UnitPoint, right As UnitPoint) As UnitPoint
        ' left is a copy of the caller's structure, so changing it here leaves the caller's value
        ' untouched.
        left.X = left.X + right.X
        left.Y = left.Y + right.Y
        Return left
    End Operator

    Public ReadOnly Property IsEmpty() As Boolean
        Get
            ' A point counts as empty only when both coordinates are NaN.
            If Not Double.IsNaN(X) OrElse Not Double.IsNaN(Y) Then Return False
            Return True
        End Get
    End Property

    Public Property X() As Double
        Get
            Return m_x
        End Get
        Set(ByVal value As Double)
            m_x = value
        End Set
    End Property
    Public Property Y() As Double
        Get
            Return m_y
        End Get
        Set(ByVal value As Double)
            m_y = value
        End Set
    End Property
    Public ReadOnly Property Point() As PointF
        Get
            Return New PointF(CSng(m_x), CSng(m_y))
        End Get
    End Property
    Public Overrides Function ToString() As String
        ' Rounds to 8 decimals and formats with XmlConvert, so the text does not depend on the
        ' current culture.
        Return String.Format("{{X={0}, Y={1}}}", System.Xml.XmlConvert.ToString(System.Math.Round(Me.X, 8)), System.Xml.XmlConvert.ToString(System.Math.Round(Me.Y, 8)))
    End Function
    Public Overrides Function Equals(obj As Object) As Boolean
		If TypeOf obj Is UnitPoint Then
			Dim o As UnitPoint = CType(obj, UnitPoint)
			Return (Me = o)
		Else
			Return False
		End If
    End Function
    Public Function PosAsString() As String
        ' Uses the current culture and 4 decimals; for example (1.5, 2) gives [1.5000, 2.0000].
        Return String.Format("[{0:f4}, {1:f4}]", X, Y)
    End Function
End Structure
