' Value-holder classes that each wrap one Integer, Double or String, each paired with a List
' subclass of them; the string list adds in-place random reordering.
Namespace [Function]

    <System.ComponentModel.LicenseProvider(GetType(MIROVAN.ExprEvalEngine.NoLicenseProvider))> _
    Public Class IntegerElement

        Property Value As Integer

    End Class

    <System.ComponentModel.LicenseProvider(GetType(MIROVAN.ExprEvalEngine.NoLicenseProvider))> _
    Public Class IntegerElements
        Inherits List(Of IntegerElement)

    End Class

End Namespace

Namespace [Function]
    <System.ComponentModel.LicenseProvider(GetType(MIROVAN.ExprEvalEngine.NoLicenseProvider))> _
    Public Class DoubleElement

        Property Value As Double

    End Class

    <System.ComponentModel.LicenseProvider(GetType(MIROVAN.ExprEvalEngine.NoLicenseProvider))> _
    Public Class DoubleElements
        Inherits List(Of DoubleElement)

    End Class
End Namespace

Namespace [Function]

    <System.ComponentModel.LicenseProvider(GetType(MIROVAN.ExprEvalEngine.NoLicenseProvider))> _
    Public Class StringElement

        Property Value As String

    End Class

    <System.ComponentModel.LicenseProvider(GetType(MIROVAN.ExprEvalEngine.NoLicenseProvider))> _
    Public Class StringElements
        Inherits List(Of StringElement)

        ''' <summary>
        ''' Fisher–Yates shuffle in place: n walks down from Count-1 to 1, and each step swaps
        ''' position n with a random k in 0..n, so every ordering is equally likely as far as Random
        ''' allows; lists of 0 or 1 items are left unchanged.
        ''' </summary>
        Public Sub Shuffle()
            Dim rng As New Random()
            Dim n As Integer = Me.Count
            Dim v As StringElement

            While n > 1
                n -= 1
                Dim k As Integer = rng.[Next](n + 1)
                v = Me(k)
                Me(k) = Me(n)
                Me(n) = v
            End While
        End Sub

        ''' <summary>
        ''' Same algorithm for any IList(Of T), so it also works on arrays and other lists; a
        ''' read-only list that rejects item assignment makes it throw.
        ''' </summary>
        Public Shared Sub Shuffle(Of T)(list As IList(Of T))
            Dim rng As New Random()
            Dim n As Integer = list.Count
            Dim v As T

            While n > 1
                n -= 1
                Dim k As Integer = rng.[Next](n + 1)
                v = list(k)
                list(k) = list(n)
                list(n) = v
            End While
        End Sub

    End Class

End Namespace
