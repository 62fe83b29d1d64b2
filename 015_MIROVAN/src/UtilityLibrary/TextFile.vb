Option Explicit On
Option Strict On


Namespace UtilityLibrary
	''' <summary>
	''' Line-based file model used by the text comparison through the CompareFile base.
	''' </summary>
	Public Class TextFile
		Inherits CompareFile

#Region "Member Variables"
        Private Const BLOCK_SIZE As Integer = 1024
		Private _Lines As ArrayList
		Private _TotalLength As Integer
#End Region

#Region "Constructors"

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(filename As String)
			Me.Load(filename)
		End Sub

#End Region

#Region "Methods"

		Public Sub Load(filename As String)
			Me.Filename = filename
			' One TextLine a line of the file; the length counts the lines' characters.
			Me._Lines = New ArrayList()
			Me._TotalLength = 0
			For Each line As String In IO.File.ReadAllLines(filename)
				Me._Lines.Add(New TextLine(line))
				Me._TotalLength += line.Length
			Next
		End Sub

		Public Overrides Function Count() As Integer
			Return If(Me._Lines Is Nothing, 0, Me._Lines.Count)
		End Function

		Public ReadOnly Property Length() As Integer
			Get
				Return Me._TotalLength
			End Get
		End Property

		''' <summary>
		''' Get the Line at the Specified Index
		''' </summary>
		''' <param name="Index">Line number to Return.</param>
		''' <returns>TextLine</returns>
		Public Overrides Function GetByIndex(Index As Integer) As IComparable
			Return DirectCast(Me._Lines(Index), TextLine)
		End Function

		''' <summary>
		''' The value is assigned through ByRef, so the caller's field changes. It also returns the
		''' stored value, so assigning and using it can be one expression.
		''' </summary>
		Private Shared Function SetPropertyValue(Of T)(ByRef oldValue As T, value As T) As T
			oldValue = value
			Return oldValue
		End Function
#End Region

	End Class ' TextFile

End Namespace ' MIROVAN.UtilityLibrary
