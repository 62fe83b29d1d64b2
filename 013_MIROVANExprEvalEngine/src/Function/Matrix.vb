' Defines the matrix function set of the expression engine as a FunctionDelegate subclass. Its
' constructors pass their arguments unchanged to the base class, and it adds a large family of
' shared functions that take an Object array; CreateMatrix also has a String overload. No shared
' function reads its argument, uses shared state or calls another member. Each one returns
' vbNullString, which in VB.NET is a String equal to Nothing, returned as Object. The class has no
' fields, so calls can be made in any order, and every argument (a Nothing array included) gives
' the same Nothing result.
Namespace [Function]

    ''' <summary>
    ''' Each constructor mirrors a base-class overload and runs no code after the base call, so any
    ''' setup an instance gets comes from FunctionDelegate.
    ''' </summary>
    Public Class Matrix
        Inherits FunctionDelegate

        ''' <summary>
        ''' Calls the parameterless base constructor and sets up nothing of its own.
        ''' </summary>
        Public Sub New()
            ' Constructor
            MyBase.new()

        End Sub

        ''' <summary>
        ''' Passes the String straight to the one-argument base overload without checking it, so
        ''' Nothing or any other value reaches the base unchanged.
        ''' </summary>
        Public Sub New(ByVal e As String)
            ' Constructor
            MyBase.new(e)

        End Sub

        ''' <summary>
        ''' Omitted optional Integers default to 0, so New(s, d) reaches the base as (s, d, 0, 0).
        ''' The brackets let the reserved word As be used as a parameter name.
        ''' </summary>
        Public Sub New(ByVal e As String, ByVal x As System.Delegate, Optional ByVal y As Integer = 0, Optional ByVal [as] As Integer = 0)
            ' Constructor
            MyBase.new(e, x, y, [as])

        End Sub

        ''' <summary>
        ''' This overload forwards a String placed before the delegate. Leaving out both optionals
        ''' sends 0 and 0 to the base.
        ''' </summary>
        Public Sub New(ByVal e As String, ByVal x As String, ByVal y As System.Delegate, Optional ByVal [as] As Integer = 0, Optional ByVal [by] As Integer = 0)
            ' Constructor
            MyBase.new(e, x, y, [as], [by])

        End Sub

        ''' <summary>
        ''' The compiler picks this overload when the argument is typed String. The text is never
        ''' parsed, so any string, Nothing included, gives vbNullString.
        ''' </summary>
        Public Shared Function CreateMatrix(ByVal e As String) As Object
            Return vbNullString

        End Function

        ''' <summary>
        ''' The compiler picks this overload for an Object array argument. The result is set once
        ''' and returned unchanged, so the array elements are never read.
        ''' </summary>
        Public Shared Function CreateMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            Return result
        End Function

        ''' <summary>
        ''' Like every shared function that follows, this one never indexes the array. An empty
        ''' array, or one shorter than the operation would need, therefore raises no
        ''' IndexOutOfRangeException.
        ''' </summary>
        Public Shared Function NullMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function UnitMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' The local result keeps its starting value, so the return equals vbNullString whatever e
        ''' holds.
        ''' </summary>
        Public Shared Function CreateCentreMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString


            Return result
        End Function

        ''' <summary>
        ''' No random generator is created or advanced, so repeated calls always give the same
        ''' vbNullString.
        ''' </summary>
        Public Shared Function RandomMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' Returns vbNullString for square and non-square input alike. No iteration or convergence
        ''' test runs, so the cost does not depend on size.
        ''' </summary>
        Public Shared Function MatrixEigenValues(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function MatrixEigenVectors(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function MatrixDiagonal(ByVal e As Object()) As Object
            Return vbNullString
        End Function


        ''' <summary>
        ''' The array may hold any number of operands, even zero or one, and the outcome is
        ''' vbNullString in each case.
        ''' </summary>
        Public Shared Function ConcatMatrices(ByVal e As Object()) As Object
            Return vbNullString

        End Function

        Public Shared Function StackMatrices(ByVal e As Object()) As Object
            Return vbNullString

        End Function

        ''' <summary>
        ''' The result is vbNullString, not a Boolean. Converting Nothing to Boolean in VB gives
        ''' False, so an If test on this result takes the False branch.
        ''' </summary>
        Public Shared Function MatrixEqual(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result

        End Function

        Public Shared Function MatrixSymmetric(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' These Has* checks return vbNullString rather than True or False, whether or not any
        ''' element is zero, negative, NaN or infinite.
        ''' </summary>
        Public Shared Function MatrixHasZero(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function MatrixHasNegative(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function MatrixHasNan(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function MatrixHasInfinity(ByVal e As Object()) As Object
            Return vbNullString
        End Function


        ''' <summary>
        ''' No block product is formed, so the sizes of the operands never matter to the result.
        ''' </summary>
        Public Shared Function KroneckerMatrices(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function RoundMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function RootMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' The add, subtract, multiply and divide variants all return vbNullString for any pair of
        ''' operands, so mismatched dimensions raise no error.
        ''' </summary>
        Public Shared Function AddMatrices(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function AddMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' The diagonal variants do not touch the diagonal and need no square input, because the
        ''' argument is never read.
        ''' </summary>
        Public Shared Function AddToDiagonalMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function SubtractFromDiagonalMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function MultiplyDiagonalMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function DivideDiagonalMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function


        Public Shared Function SubtractMatrices(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function SubtractMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function MultiplyMatrices(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function DotProductMatrices(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function MultiplyMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' No division takes place, so a zero divisor causes no DivideByZeroException and no
        ''' Infinity; the result is vbNullString.
        ''' </summary>
        Public Shared Function DivideMatrices(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function DotDivideMatrices(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function DivideMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' The modulo variants likewise do no arithmetic, so a zero modulus raises nothing.
        ''' </summary>
        Public Shared Function ModMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function ModMatrices(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' No exponent is applied. A negative or fractional power on a non-square operand therefore
        ''' gives vbNullString instead of an error.
        ''' </summary>
        Public Shared Function PowerMatrices(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function PowerMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function DotPowerMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function SqrMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function DotSqrMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' The result is assigned once and returned unchanged; no reciprocal is taken, so zero
        ''' elements give no Infinity.
        ''' </summary>
        Public Shared Function InvSqrMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result

        End Function

        ''' <summary>
        ''' Negative elements cannot yield NaN, because no root is computed.
        ''' </summary>
        Public Shared Function SqrtMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function InvSqrtMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result

        End Function

        Public Shared Function CbrtMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function InvCbrtMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result

        End Function

        Public Shared Function AbsMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' No factor between degrees and radians is applied, so the result stays vbNullString.
        ''' </summary>
        Public Shared Function RadMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result

        End Function

        Public Shared Function DegMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

        Public Shared Function ExpMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' A zero or negative element cannot produce NaN or negative infinity here, because no
        ''' logarithm is taken.
        ''' </summary>
        Public Shared Function LogMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function Log2Matrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function Log10Matrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' No inverse cosine is computed, so elements outside the range -1 to 1 cause no NaN.
        ''' </summary>
        Public Shared Function AcosMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

        Public Shared Function AsinMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

        Public Shared Function AtanMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result

        End Function

        Public Shared Function CeilingMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' The trigonometric and hyperbolic variants share the same local-result pattern, and the
        ''' value returned is always vbNullString.
        ''' </summary>
        Public Shared Function CosMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function


        Public Shared Function CoshMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function


        Public Shared Function FloorMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function SignMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function SinMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

        Public Shared Function SinhMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function


        Public Shared Function TanMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

        Public Shared Function TanhMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

        Public Shared Function TruncateMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

        ''' <summary>
        ''' Returns vbNullString for any shape; no rows or columns are swapped.
        ''' </summary>
        Public Shared Function TransposeMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function


        ''' <summary>
        ''' Non-square input gives vbNullString rather than an exception, since no determinant is
        ''' computed.
        ''' </summary>
        Public Shared Function DetMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' No angle or direction is read from the arguments.
        ''' </summary>
        Public Shared Function RotateMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

        Public Shared Function ReciprocalMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function FlipHMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function FlipVMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function


        Public Shared Function AdjMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function CofMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function CovMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function CorMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function CenMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function ZSMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

        ''' <summary>
        ''' A singular matrix raises nothing, because no elimination or pivoting runs.
        ''' </summary>
        Public Shared Function InvMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function


        Public Shared Function RevMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

        Public Shared Function NegMatrix(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

        ''' <summary>
        ''' No padding value or count is read, so the padding variants give the same result for any
        ''' arguments.
        ''' </summary>
        Public Shared Function LPadMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function TPadMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function


        Public Shared Function BPadMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function RPadMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' Returns vbNullString without row reduction, so zero pivots and rank-deficient input need
        ''' no special handling.
        ''' </summary>
        Public Shared Function RREFMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function RankMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' No element is compared or summed, so an empty matrix yields vbNullString rather than an
        ''' error.
        ''' </summary>
        Public Shared Function MaxMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function


        Public Shared Function MinMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function AvgMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function VarMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function


        Public Shared Function ModeMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function


        ''' <summary>
        ''' Returns vbNullString even when too few elements exist for a spread to be defined.
        ''' </summary>
        Public Shared Function StDevMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function


        Public Shared Function SumMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function


        Public Shared Function FirstMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        Public Shared Function LastMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' The result is vbNullString, not an Integer count.
        ''' </summary>
        Public Shared Function CountMatrix(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' The result is vbNullString, so a caller that calls a String method on it gets a
        ''' NullReferenceException.
        ''' </summary>
        Public Shared Function MatrixToCSV(ByVal e As Object()) As Object
            Return vbNullString
        End Function

        ''' <summary>
        ''' The local result is returned untouched, so no comparison of elements takes place.
        ''' </summary>
        Public Shared Function MatrixSortAsc(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

        Public Shared Function MatrixSortDesc(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function


        ''' <summary>
        ''' No random generator is used, so the output is the same on every call.
        ''' </summary>
        Public Shared Function MatrixShuffle(ByVal e As Object()) As Object
            Dim result As Object = vbNullString

            return result
        End Function

    End Class
      
End Namespace
