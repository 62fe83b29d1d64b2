' Declares attributes for properties, each keeping its constructor arguments in read-only
' properties. The enum editors in this namespace read EnumTypeAttribute from the property
' descriptor to learn which enum to show.
Namespace DataURIHelper
''' <summary>
''' For enumernations.enabled if enuemration selector is involved
''' </summary>
''' <remarks></remarks>
<AttributeUsage(AttributeTargets.Property)> Public Class EnumTypeAttribute
	Inherits System.Attribute
	Private mType As Type
	Public ReadOnly Property Type() As Type
		Get
			Return mType
		End Get

	End Property
	''' <summary>
	''' The editors pass Type to ValueToEnum. If the attribute is absent, they show an error and
	''' keep the old value.
	''' </summary>
	Public Sub New(ByVal type As Type)
		mType = type
	End Sub
End Class


<AttributeUsage(AttributeTargets.Property)> Public Class ExclusiveAttribute
	Inherits System.Attribute
	Private mExclusive As Boolean
	Public ReadOnly Property Exclusive() As Boolean
		Get
			Return mExclusive
		End Get

	End Property
	Public Sub New(ByVal exclusive As Boolean)
		mExclusive = exclusive
	End Sub
End Class

''' <summary>
''' Pass along list of values OR property name to retreive it as
''' </summary>
''' <remarks></remarks>
<AttributeUsage(AttributeTargets.Property)> Public Class ListAttribute
	Inherits System.Attribute
	Private mstr As String
	Public ReadOnly Property List() As String
		Get
			Return mstr
		End Get
	End Property
	Private mdel As String
	Public ReadOnly Property Delimiter() As String
		Get
			Return mdel
		End Get
	End Property
	''' <summary>
	''' The one-argument form fills Delimiter with NBS.
	''' </summary>
	Public Sub New(ByVal l As String)
		Me.New(l, NBS)
	End Sub
	''' <summary>
	''' l is stored as given, whether it is a value list or a property name.
	''' </summary>
	Public Sub New(ByVal l As String, ByVal d As String)
		mstr = l
		mdel = d
	End Sub

End Class
<AttributeUsage(AttributeTargets.Property)> Public Class HeightAttribute
	Inherits System.Attribute
	Private mHeight As Integer
	Public ReadOnly Property Height() As Integer
		Get
			Return mHeight

		End Get
	End Property
	Public Sub New(ByVal p1 As Integer)
		mHeight = p1
	End Sub
End Class
End Namespace
