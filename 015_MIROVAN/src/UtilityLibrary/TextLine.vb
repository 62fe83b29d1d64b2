' Wraps one line of text so that lines can be ordered and compared through IComparable, character
' by character.
Option Explicit On
Option Strict On

Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Text
Imports System.Drawing.Imaging


Namespace UtilityLibrary
	Public Class TextLine
		Implements System.IComparable

#Region "Member Variables"
        Private _LineIndent As Integer
        Private _Line As String
#End Region

#Region "Constructors"

        Public Sub New(ByVal value As String)
            MyBase.New()

            _Line = value
        End Sub

#End Region

#Region "Properties"

		Public Property Line() As String
			Get
				Return Me._Line
			End Get
			Set(ByVal Value As String)
                Me._Line = Value
			End Set
		End Property

#End Region

#Region "Methods"

		''' <summary>
		''' Ordinal comparison uses raw UTF-16 code values and ignores culture and case rules, so
		''' "B" sorts before "a" because 66 &lt; 97. A non-TextLine argument throws
		''' InvalidCastException, and Nothing throws NullReferenceException.
		''' </summary>
		Public Function CompareTo(ByVal obj As Object) As Integer Implements System.IComparable.CompareTo
			Return String.CompareOrdinal(Me._Line, DirectCast(obj, TextLine)._Line)
		End Function

#End Region

	End Class

End Namespace
