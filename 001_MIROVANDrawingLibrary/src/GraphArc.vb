' An edge of a Graph that holds references to its two endpoint PointWrapper objects. Graph reads
' the endpoints through GetStartPoint/GetEndPoint when it draws. Graph compares these references
' when it adds, deletes or copies arcs.
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
<System.Serializable()> _
Public Class GraphArc
	Inherits Element
	<System.ComponentModel.Category("Arc")> _
	<System.ComponentModel.Description("The Start Point of the Graph Arc.")> _
	Public Property Start() As PointWrapper
		Get
			Return Me._Start
		End Get
		Set(ByVal Value As PointWrapper)
			Me._Start = Value
		End Set
	End Property
	<System.ComponentModel.Description("The End Point of the Graph Arc.")> _
	<System.ComponentModel.Category("Arc")> _
	Public Property [End]() As PointWrapper
		Get
			Return Me._End
		End Get
		Set(ByVal Value As PointWrapper)
			Me._End = Value
		End Set
	End Property
	Public Sub New()
		MyBase.New()
		Me.Start = New PointWrapper()
		Me.End = New PointWrapper()
	End Sub
	''' <summary>
	''' The placeholder points are replaced at once by the arguments, so the arc shares the caller's
	''' point objects rather than copies of them.
	''' </summary>
	Public Sub New(ByVal Start As PointWrapper, ByVal [End] As PointWrapper)
		MyBase.New()
		Me.Start = New PointWrapper()
		Me.End = New PointWrapper()
		Me.Start = Start
		Me.End = [End]
	End Sub
	''' <summary>
	''' Returns the endpoint's Point value, which Graph treats as relative to the shape origin.
	''' </summary>
	Public Function GetStartPoint() As PointF
		Return Me.Start.Point
	End Function
	Public Function GetEndPoint() As PointF
		Return Me.End.Point
	End Function

	Private _Start As PointWrapper
	Private _End As PointWrapper
End Class
