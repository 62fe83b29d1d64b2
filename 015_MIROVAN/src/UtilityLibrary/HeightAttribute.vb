Namespace UtilityLibrary
''' <summary>
''' Attribute applied to control the size of a property box.
''' </summary>
<AttributeUsage(AttributeTargets.[Property])> _
Public Class HeightAttribute
    Inherits Attribute

    Private _height As Integer

    Public ReadOnly Property Height() As Integer
        Get
            Return _height
        End Get
    End Property
	    ' Constructor
    Public Sub New(ByVal i As Integer)
        ' Stored as given; nothing checks for zero or negative heights.
        _height = i
    End Sub

End Class
End Namespace
