' Holds one shared list of SIPrefixInfo records, built by the shared constructor and read through
' SIPrefixInfoList, plus two GetInfo overloads that return a SIPrefixInfo. The private instance
' constructor means the class is used only through its shared members. SIPrefixInfo is a mutable
' record: each property reads and writes one private field, and the class implements ICloneable.
Imports System.Runtime.InteropServices.Marshal
Imports System.Math

Namespace ExprEvalEngine.Function
	Public Class Scientific

		Private Shared mSIPrefixInfoList As List(Of SIPrefixInfo)
		''' <summary>
		''' ReadOnly only stops the reference from being replaced. Every caller gets the same List
		''' object and can still add or remove entries that all other callers then see.
		''' </summary>
		Public Shared ReadOnly Property SIPrefixInfoList As List(Of SIPrefixInfo)
			Get
				Return mSIPrefixInfoList
			End Get
		End Property

		Private Sub New()
		End Sub

		''' <summary>
		''' Runs once, before any shared member is first used, so SIPrefixInfoList never returns
		''' Nothing.
		''' </summary>
		Shared Sub New()
			mSIPrefixInfoList = New List(Of SIPrefixInfo)

			Call InitSIPrefixInfoList()
		End Sub

		Private Shared Sub InitSIPrefixInfoList()
		End Sub

		''' <summary>
		''' An Integer argument for e widens to both Long and Decimal. Overload resolution picks
		''' this Long version because Long widens to Decimal.
		''' </summary>
		Public Shared Function GetInfo(e As Long, art As Integer) As SIPrefixInfo
			Return Nothing
		End Function
		Public Shared Function GetInfo(e As Decimal, art As Integer) As SIPrefixInfo
			Return Nothing
		End Function
	End Class

	Public Class SIPrefixInfo
		Implements ICloneable

		''' <summary>
		''' Until a setter runs, the strings hold Nothing and the numeric fields hold 0.
		''' </summary>
		Private mSymbol As String
		Private mExample As Decimal
		Private mValue As Decimal
		Private mPrefix As String
		Private mZeroLength As Integer
		Private mShortScaleName As String
		Private mLongScaleName As String
		Private mAmount As String

		Public Property Symbol As String
			Get
				Return mSymbol
			End Get
			Set(ByVal value As String)
				mSymbol = value
			End Set
		End Property

		Public Property Example As Decimal
			Get
				Return mExample
			End Get
			Set(ByVal value As Decimal)
				mExample = value
			End Set
		End Property

		Public Property Value As Decimal
			Get
				Return mValue
			End Get
			Set(ByVal value As Decimal)
				mValue = value
			End Set
		End Property

		Public Property Prefix As String
			Get
				Return mPrefix
			End Get
			Set(ByVal value As String)
				mPrefix = value
			End Set
		End Property

		Public Property ZeroLength As Integer
			Get
				Return mZeroLength
			End Get
			Set(ByVal value As Integer)
				mZeroLength = value
			End Set
		End Property

		Public Property ShortScaleName As String
			Get
				Return mShortScaleName
			End Get
			Set(ByVal value As String)
				mShortScaleName = value
			End Set
		End Property

		Public Property LongScaleName As String
			Get
				Return mLongScaleName
			End Get
			Set(ByVal value As String)
				mLongScaleName = value
			End Set
		End Property

		Public Property Amount As String
			Get
				Return mAmount
			End Get
			Set(ByVal value As String)
				mAmount = value
			End Set
		End Property

		''' <summary>
		''' ICloneable fixes the return type as Object, so callers cast the result back to
		''' SIPrefixInfo.
		''' </summary>
		Public Function Clone() As Object Implements ICloneable.Clone
			Return Nothing
		End Function

	End Class

End Namespace
