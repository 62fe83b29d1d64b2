Imports System.ComponentModel
Imports System.Numerics
Imports System.Text
Imports MIROVAN.Common

Imports MIROVAN.Algebra

''' <summary>
''' A dense matrix backed by a Double(,) whose bounds are m_rows x m_cols. Most operations
''' return a new matrix, but the scalar Add, Subtract, Multiply and Divide change this instance
''' in place.
''' </summary>
<System.ComponentModel.LicenseProviderAttribute(GetType(MIROVAN.ExprEvalEngine.MatrixLicenseProvider))>
Public Class Matrix
    Implements ICloneable


#Region " Fields "

    '// Number of rows and columns of the matrix, 
    '// Header columns for readability
    Dim m_rows As Integer, m_cols As Integer
    Dim m_hrows As Integer, m_hcols As Integer

    '// Values of the matrix
    Dim m_values(,) As Double

    '// The dimension to work along: down the columns or along the rows
    Public Const Vertical As Integer = 0
    Public Const Horizontal As Integer = 1

#End Region

#Region " Constructor "

    Shared Sub New()
        ' LicenseManager.Validate throws when no licence is granted. Thrown from a Shared Sub
        ' New, that surfaces as a TypeInitializationException, and the type stays unusable in
        ' that AppDomain.
        LicenseManager.Validate(GetType(Matrix))
    End Sub

    ''' <summary>
    '''   Creates a new Matrix as a copy of another matrix.
    ''' </summary>
    ''' <param name="e">
    '''   The matrix to copy.</param>
    ''' 
    Public Sub New(ByVal e As Matrix)
        ' Copies element by element into a new array, so later writes to either matrix do not
        ' reach the other.
        m_rows = e.m_rows
        m_cols = e.m_cols

        Erase m_values
        ReDim m_values(m_rows - 1, m_cols - 1)

        For r As Integer = 0 To m_rows - 1
            For c As Integer = 0 To m_cols - 1
                m_values(r, c) = e.m_values(r, c)
            Next c
        Next r
    End Sub

    ''' <summary>
    '''   Creates a new Square Matrix from a specified size.
    ''' </summary>
    ''' <param name="e">
    '''   The number of rows and columns in this Square Matrix, |R|=|C|.</param>
    ''' 
    Public Sub New(ByVal e As Integer)
        Me.m_rows = e
        Me.m_cols = e

        ' A size of 0 gives an empty 0x0 array, because an upper bound of -1 means no
        ' elements. Sizes below 0 throw.
        ReDim Me.m_values(e - 1, e - 1)
    End Sub

    ''' <summary>
    '''   Creates a new Matrix of the specified size.
    ''' </summary>
    ''' <param name="e">
    '''   The number of rows in this matrix.</param>
    ''' <param name="x">
    '''   The number of columns in this matrix.</param>
    ''' 
    Public Sub New(ByVal e As Integer, ByVal x As Integer)
        m_rows = e
        m_cols = x

        ReDim m_values(e - 1, x - 1)
    End Sub

#End Region

#Region " Methods "

    Public Sub SetDim(ByVal e As Integer, ByVal x As Integer)
        m_rows = e
        m_cols = x

        ' ReDim without Preserve discards the old values, and every cell starts at 0.
        ReDim m_values(e - 1, x - 1)
    End Sub

#End Region

#Region " Properties "

    ''' <summary>
    '''   Gets or sets the value of this matrix.
    ''' </summary>
    ''' 
    Public Property Value() As Double(,)
        Get
            ' Returns the backing array itself, so writes through it change this matrix.
            Return m_values
        End Get
        Set(ByVal value As Double(,))
            ' m_rows and m_cols are left as they are, so the new array must keep the shape
            ' Rows x Cols.
            m_values = value
        End Set
    End Property

    ''' <summary>
    '''   Gets the number of rows of this matrix.
    ''' </summary>
    ''' 
    Public ReadOnly Property Rows() As Integer
        Get
            Return m_rows
        End Get
    End Property

    ''' <summary>
    '''   Gets the number of columns of this matrix.
    ''' </summary>
    ''' 
    Public ReadOnly Property Cols() As Integer
        Get
            Return m_cols
        End Get
    End Property

    ''' <summary>
    '''   Gets whether this matrix is square, that is, 
    '''   if the number of columns equals the number of rows.
    ''' </summary>
    ''' 
    Public ReadOnly Property IsSquare() As Boolean
        Get
            Return (m_cols = m_rows)
        End Get
    End Property


#End Region

#Region " Public Methods: Util "

    ''' <summary>
    '''   Returns true if this matrix has the same size as 
    '''   the specified other matrix.
    ''' </summary>
    ''' <param name="e">Other Matrices</param>
    ''' 
    Public Function EqualSize(ByVal e As Matrix) As Boolean

        Return (Me.Rows = e.Rows AndAlso Me.Cols = e.Cols)

    End Function

    ''' <summary>
    '''   Determines if this matrix has identical values 
    '''   as another matrix.
    ''' </summary>
    ''' 
    ''' <param name="e">The other matrix.</param>
    ''' <param name="x">The threshold To test for equality. Default is 0.</param>
    ''' 
    ''' <returns>True if the two matrices are equal, false otherwise.</returns>
    ''' 
    Public Function IsEqual(ByVal e As Matrix, Optional ByVal x As Double = 0) As Boolean
        Return IsEqual(Me.m_values, e.m_values, x)
    End Function

    ''' <summary>
    '''   Determines if two matrices are equal.
    ''' </summary>
    ''' 
    ''' <param name="e">The first matrix.</param>
    ''' <param name="x">The second matrix.</param>
    ''' <param name="y">The threshold To test for equality.</param>
    ''' 
    ''' <returns>True if the two matrices are equal, false otherwise.</returns>
    ''' 
    Public Shared Function IsEqual(ByVal e(,) As Double, ByVal x(,) As Double, ByVal y As Double) As Boolean
        '// if both are the same object
        If e Is x Then Return True

        '// if either is null
        If e Is Nothing OrElse x Is Nothing Then Return False

        '// if either has different dimensions
        If e.GetLength(0) <> x.GetLength(0) OrElse
            e.GetLength(1) <> x.GetLength(1) Then Return False

        For r As Integer = 0 To e.GetLength(0) - 1
            For c As Integer = 0 To e.GetLength(1) - 1
                ' Stops at the first pair that Comparison rejects under threshold y. The whole
                ' matrix is scanned only when all pairs pass.
                If Comparison(e(r, c), "~=", x(r, c), y) = False Then Return False
            Next c
        Next r

        Return True

    End Function
    Public Shared Function IsEqual(ByVal e()() As Double, ByVal x()() As Double, ByVal y As Double) As Boolean
        '// if both are the same object
        If e Is x Then Return True

        '// if either is null
        If e Is Nothing OrElse x Is Nothing Then Return False

        '// if either has different dimensions
        If e.GetLength(0) <> x.GetLength(0) Then Return False

        For r As Integer = 0 To e.GetLength(0) - 1
            ' Rows of a jagged array may differ in length, so each row's length is checked
            ' before its elements.
            If e(r).Length <> x(r).Length Then Return False

            For c As Integer = 0 To e(r).Length - 1
                If Comparison(e(r)(c), "~=", x(r)(c), y) = False Then Return False
            Next c
        Next r

        Return True
    End Function
    Public Shared Function IsEqual(ByVal e As Double, ByVal x As Double, ByVal y As Double) As Boolean
        ' Exact matches pass before the tolerance test. NaN = NaN is False, so NaN falls
        ' through to Comparison.
        If e = x Then Return True

        Return Comparison(e, "~=", x, y)
    End Function


    Public Function IsSymmetric() As Boolean
        Return IsSymmetric(Of Double)(m_values)
    End Function
    ''' <summary>
    '''   Determines if a Matrix is symmetric.
    ''' </summary>
    ''' <param name="e">The Matrix to check.</param>
    ''' <returns>True if the matrix is symmetric, false otherwise.</returns>
    ''' 
    Public Shared Function IsSymmetric(Of T As IComparable)(ByVal e(,) As T) As Boolean
        '// if the number of rows and columns is not equal
        If e.GetLength(0) <> e.GetLength(1) Then Return False

        '// for each row
        For r As Integer = 0 To e.GetLength(0) - 1
            '// for each column
            For c As Integer = 0 To e.GetLength(1) - 1

                ' Double.Equals treats NaN as equal to NaN and uses no tolerance. A symmetric
                ' matrix with NaN in mirrored cells still passes.
                If e(c, r).Equals(e(r, c)) = False Then
                    '// if the i,j element is different from the j,i element
                    Return False '// matrix is not symmetric
                End If

            Next c
        Next r

        Return True '// matrix is symmetric
    End Function


    ''' <summary>
    '''   Reports an error if the sizes matrices are not equal.
    ''' </summary>
    ''' 
    Public Sub CheckSize(ByVal e As Matrix)

        If Me.Rows <> e.Rows OrElse Me.Cols <> e.Cols Then
            Throw New DimensionMismatchException(String.Format("Inputs should have the same size ({0} x {1})", Me.Rows, Me.Cols))
        End If

    End Sub


    ''' <summary>
    '''   Determines if a Matrix contains any positive or negative infinity values.
    ''' </summary>
    ''' <returns>True if the Matrix contains any infinity values, false otherwise.</returns>
    ''' 
    Public Function HasInfinity() As Boolean
        Return HasInfinity(Me)
    End Function

    ''' <summary>
    '''   Determines if the Matrix contains NaN (Not a Number) values.
    ''' </summary>
    ''' <returns>True if the vector contains any NaN values, false otherwise.</returns>
    ''' 
    Public Function HasNan() As Boolean
        Return HasNan(Me)
    End Function

    ''' <summary>
    '''   Determines if a Matrix contains any positive or negative infinity values.
    ''' </summary>
    ''' <param name="e">The Matrix to check.</param>
    ''' <returns>True if the Matrix contains any infinity values, false otherwise.</returns>
    ''' 
    Public Shared Function HasInfinity(ByVal e()() As Double) As Boolean
        For r As Integer = 0 To e.GetLength(0) - 1
            For c As Integer = 0 To e(r).Length - 1
                If System.Double.IsInfinity(e(r)(c)) Then Return True
            Next c
        Next r

        Return False
    End Function
    Public Shared Function HasInfinity(ByVal e(,) As Double) As Boolean
        For r As Integer = 0 To e.GetLength(0) - 1
            For c As Integer = 0 To e.GetLength(1) - 1
                If System.Double.IsInfinity(e(r, c)) Then Return True
            Next c
        Next r

        Return False
    End Function
    Public Shared Function HasInfinity(ByVal e As Matrix) As Boolean
        For r As Integer = 0 To e.Rows - 1
            For c As Integer = 0 To e.Cols - 1
                If System.Double.IsInfinity(e.m_values(r, c)) Then Return True
            Next c
        Next r

        Return False
    End Function

    ''' <summary>
    '''   Determines if a Matrix contains any NaN (Not a Number) values.
    ''' </summary>
    ''' <param name="e">The Matrix to check.</param>
    ''' <returns>True if the Matrix contains any NaN values, false otherwise.</returns>
    ''' 
    Public Shared Function HasNan(ByVal e As Matrix) As Boolean
        For r As Integer = 0 To e.Rows - 1
            For c As Integer = 0 To e.Cols - 1
                If System.Double.IsNaN(e.m_values(r, c)) Then Return True
            Next c
        Next r

        Return False
    End Function
    Public Shared Function HasNan(ByVal e(,) As Double) As Boolean
        For r As Integer = 0 To e.GetLength(0) - 1
            For c As Integer = 0 To e.GetLength(1) - 1
                If System.Double.IsNaN(e(r, c)) Then Return True
            Next c
        Next r

        Return False
    End Function
    Public Shared Function HasNan(ByVal e()() As Double) As Boolean
        For r As Integer = 0 To e.GetLength(0) - 1
            For c As Integer = 0 To e(r).Length - 1
                If System.Double.IsNaN(e(r)(c)) Then Return True
            Next c
        Next r

        Return False
    End Function


    ''' <summary>
    '''   Determines if a Matrix contains any zero values.
    ''' </summary>
    ''' <returns>True if the Matrix contains any zero values, false otherwise.</returns>
    ''' 
    Public Function HasZero() As Boolean
        Return HasZero(m_values)
    End Function

    ''' <summary>
    '''   Determines if a Matrix contains any negative values.
    ''' </summary>
    ''' <returns>True if the Matrix contains any negative values, false otherwise.</returns>
    ''' 
    Public Function HasNegative() As Boolean
        Return HasNegative(m_values)
    End Function

    ''' <summary>
    '''   Determines if a Matrix contains any zero values.
    ''' </summary>
    ''' <param name="e">The Matrix to check.</param>
    ''' <returns>True if the Matrix contains any zero values, false otherwise.</returns>
    ''' 
    Public Shared Function HasZero(ByVal e()() As Double) As Boolean
        For r As Integer = 0 To e.GetLength(0) - 1
            For c As Integer = 0 To e(r).Length - 1
                ' -0.0 = 0 is True, so negative zero counts as a zero.
                If e(r)(c) = 0 Then Return True
            Next c
        Next r

        Return False
    End Function
    Public Shared Function HasZero(ByVal e(,) As Double) As Boolean
        For r As Integer = 0 To e.GetLength(0) - 1
            For c As Integer = 0 To e.GetLength(1) - 1
                If e(r, c) = 0 Then Return True
            Next c
        Next r

        Return False
    End Function

    ''' <summary>
    '''   Determines if a Matrix contains any negative values.
    ''' </summary>
    ''' <param name="e">The Matrix to check.</param>
    ''' <returns>True if the Matrix contains any negative values, false otherwise.</returns>
    ''' 
    Public Shared Function HasNegative(ByVal e(,) As Double) As Boolean
        For r As Integer = 0 To e.GetLength(0) - 1
            For c As Integer = 0 To e.GetLength(1) - 1
                ' -0.0 and NaN are not < 0, so neither counts as negative.
                If e(r, c) < 0 Then Return True
            Next c
        Next r

        Return False
    End Function

#End Region


#Region "Overloaded Initialisers"


    ''' <summary>
    '''   Create a new Matrix from a list of double-precision floating point numbers
    '''   and estimates its dimension as a square matrix.
    ''' </summary>
    ''' <param name="e">
    '''   The list of doubles to be put on the diagonal of the matrix.</param>
    ''' <returns>A square Matrix with values on its diagonal set to <paramref name="e"/>.</returns>
    ''' 
    Public Shared Function Create(ByVal e() As Object) As Matrix

        ' n values give an n x n matrix with the values on the diagonal: {2, 5} gives [[2, 0],
        ' [0, 5]]. CDbl throws on a value it cannot convert.
        Dim item(e.Length - 1, e.Length - 1) As Double

        For i As Integer = 0 To e.Length - 1
            item(i, i) = CDbl(e(i))
        Next

        '// Assign to the matrix
        Return Create(item)

    End Function

    Public Shared Function Create(ByVal e As Double(,)) As Matrix

        '// Set the values in the matrix
        Create = New Matrix(e.GetLength(0), e.GetLength(1))
        ' The array is adopted as-is rather than copied, and the one New allocated is dropped.
        ' Later in-place operations such as Add(Double) or ReduceToRREF therefore write
        ' through to the caller's array.
        Create.m_values = e
        Create.m_rows = e.GetLength(0)
        Create.m_cols = e.GetLength(1)

    End Function

    ''' <summary>
    '''   Creates a Zero Matrix of size <paramref name="e"/> by <paramref name="x"/>.
    ''' </summary> 
    ''' 
    ''' <returns>A <paramref name="e"/> by <paramref name="x"/> zero matrix.</returns>
    ''' 
    Public Shared Function CreateNull(ByVal e As Integer, ByVal x As Integer) As Matrix

        CreateNull = New Matrix(e, x)

        For i As Integer = 0 To e - 1 '// Loop through the Rows
            For j As Integer = 0 To x - 1 '// Loop through the Cols
                CreateNull.m_values(i, j) = 0 '// Set all values to 0
            Next j
        Next i
    End Function

    ''' <summary>
    '''   Creates an identity matrix of size <paramref name="e"/>.
    ''' </summary>
    ''' 
    ''' <returns>A unit matrix.</returns>
    ''' 
    Public Shared Function CreateUnit(ByVal e As Integer) As Matrix

        CreateUnit = New Matrix(e)

        For i As Integer = 0 To e - 1 '// Loop through the Rows

            For j As Integer = 0 To e - 1 '// Loop through the Cols

                If j = i Then '// if the Cols are equal to the Rows 
                    CreateUnit.m_values(i, j) = 1 '// Set the value of the matrix to positive 1
                Else                                                                    '// else
                    CreateUnit.m_values(i, j) = 0 '// Set the rest of the matrix to 0
                End If

            Next j

        Next i
    End Function

    ''' <summary>
    '''   Create a centering matrix of size <paramref name="e"/>.
    ''' </summary>
    ''' 
    ''' <returns>A centering matrix of size R|C.</returns>
    ''' 
    Public Shared Function CreateCentre(ByVal e As Integer) As Matrix

        CreateCentre = New Matrix(e)

        For i As Integer = 0 To e - 1 '// Loop through the Rows

            For j As Integer = 0 To e - 1 '// Loop through the Cols

                If j = i Then '// if the Cols are equal to the Rows 
                    ' For e = 4 the diagonal is 0.75 and every other cell is -0.25, so each
                    ' row sums to 0. e = 0 skips both loops, so there is no division by zero.
                    CreateCentre.m_values(i, j) = 1 - (1 / e) '// Set the diagonal to 1 - 1/n
                Else                                                                    '// else
                    CreateCentre.m_values(i, j) = (-1 / e) '// Set the rest of the matrix to -1/n
                End If

            Next j

        Next i

    End Function

    Public Shared Function Create(Of T)(ByVal e As Integer, ByVal x As Integer, ByVal value As T) As T(,)
        '// Create a matrix to hold our values
        Dim v(e - 1, x - 1) As T

        For i As Integer = 0 To e - 1 '// Loop through the Rows
            For j As Integer = 0 To x - 1 '// Loop through the Cols
                v(i, j) = value '// Set all values to the specified value
            Next j
        Next i

        Return v
    End Function


#End Region

#Region "Padders"

    ''' <summary>
    '''   Inserts the rows of one Matrix into the left of another.
    ''' </summary> 
    ''' <param name="e">The Matrix that provides the rows to be inserted.</param> 
    ''' <param name="x">The element to insert into the newly formed Cols.</param> 
    ''' <param name="y">The amount of Cols desired.</param> 
    ''' 
    ''' <returns>A new Matrix which contains the Cols inserted into the left of the original Matrix.</returns>
    ''' 
    Public Function LPad(ByVal e As Matrix, ByVal x As Double, ByVal y As Integer) As Matrix

        ' Builds, from left to right, e, then y columns filled with x, then this matrix. The
        ' filler height is e.Rows, so this matrix needs at least e.Rows rows for Concat. With
        ' e 2x1 and y = 3 the width is 1 + 3 + Cols.
        Return e.Concat(Matrix.Create(Matrix.Create(e.Rows, y, x))).Concat(Me)

    End Function

    ''' <summary>
    '''   Inserts the rows of one Matrix into the top of another.
    ''' </summary> 
    ''' <param name="e">The Matrix that provides the rows to be inserted.</param> 
    ''' <param name="x">The element to insert into the newly formed rows.</param> 
    ''' <param name="y">The amount of rows desired.</param> 
    ''' 
    ''' <returns>A new Matrix which contains the rows inserted into the top of the original Matrix.</returns>
    ''' 
    Public Function TPad(ByVal e As Matrix, ByVal x As Double, ByVal y As Integer) As Matrix

        ' Builds, from top to bottom, e, then y rows filled with x, then this matrix. The
        ' filler width is e.Cols, and this matrix needs at least that many columns for Stack.
        Return e.Stack(Matrix.Create(Matrix.Create(y, e.Cols, x))).Stack(Me)

    End Function

    ''' <summary>
    '''   Inserts the rows of one Matrix into the bottom of another.
    ''' </summary> 
    ''' <param name="e">The Matrix that provides the rows to be inserted.</param> 
    ''' <param name="x">The element to insert into the newly formed rows.</param> 
    ''' <param name="y">The amount of rows desired.</param> 
    ''' 
    ''' <returns>A new Matrix which contains the rows inserted into the bottom of the original Matrix.</returns>
    ''' 
    Public Function BPad(ByVal e As Matrix, ByVal x As Double, ByVal y As Integer) As Matrix

        ' Builds, from top to bottom, this matrix, then y rows of x, then e. e needs at least
        ' Cols columns.
        Return Me.Stack(Matrix.Create(Matrix.Create(y, Me.Cols, x))).Stack(e)

    End Function

    ''' <summary>
    '''   Inserts the rows of one Matrix into the right of another.
    ''' </summary> 
    ''' <param name="e">The Matrix that provides the rows to be inserted.</param> 
    ''' <param name="x">The element to insert into the newly formed Cols.</param> 
    ''' <param name="y">The amount of Cols desired.</param> 
    ''' 
    ''' <returns>A new Matrix which contains the Cols inserted into the right of the original Matrix.</returns>
    ''' 
    Public Function RPad(ByVal e As Matrix, ByVal x As Double, ByVal y As Integer) As Matrix

        ' Builds, from left to right, this matrix, then y columns of x, then e. The filler
        ' height comes from e.Rows, but Concat keeps this matrix's row count.
        Return Me.Concat(Matrix.Create(Matrix.Create(e.Rows, y, x))).Concat(e)

    End Function

#End Region

#Region " Concatenation "

    Public Function Concat(ByVal e As Matrix) As Matrix
        ' The result takes its row count from this matrix. e needs at least that many rows,
        ' and its extra rows are dropped. For a 2x2 and a 2x3 the result is 2x5, and e(r, 0)
        ' lands in column 2.
        Concat = New Matrix(m_rows, m_cols + e.Cols)

        '// Add the values to this matrix
        For r = 0 To Me.m_rows - 1
            '// Add the values of this matrix
            For c = 0 To Me.m_cols - 1
                Concat.m_values(r, c) = Me.m_values(r, c)
            Next c

            '// Add the values to be concatonated
            For c = m_cols To Concat.Cols - 1
                Concat.m_values(r, c) = e.m_values(r, c - Me.Cols)
            Next c
        Next r
    End Function

    Public Function Stack(ByVal e As Matrix) As Matrix
        ' The result takes its column count from this matrix. e needs at least m_cols columns,
        ' and its extra columns are dropped. For a 2x3 and a 4x3 the result is 6x3.
        Stack = New Matrix(m_rows + e.m_rows, m_cols)

        '// Add the values to this matrix
        '// Add the values of this matrix
        For r = 0 To m_rows - 1
            For c = 0 To m_cols - 1
                Stack.m_values(r, c) = Me.m_values(r, c)
            Next c
        Next r

        '// Add the values to be concatonated
        For r = m_rows To Stack.Rows - 1
            For c = 0 To m_cols - 1
                Stack.m_values(r, c) = e.m_values(r - m_rows, c)
            Next c
        Next r
    End Function

#End Region

#Region " Addition "

    Public Function Add(ByVal e As Matrix) As Matrix
        ' The clone keeps this matrix unchanged. The loops follow e's size, so e must be no
        ' larger than this matrix. A smaller e adds only to the top-left block.
        Add = DirectCast(Me.Clone, Matrix)

        For r = 0 To e.m_rows - 1
            For c = 0 To e.m_cols - 1
                Add.m_values(r, c) += e.m_values(r, c)
            Next c
        Next r
    End Function

    Public Function AddToDiagonal(ByVal e As Double) As Matrix
        ' The identity has Rows x Rows cells and Add loops over it, so Cols must be at least
        ' Rows. Multiply(Double) scales the fresh identity in place, which leaves this matrix
        ' untouched.
        Return Me.Add(Matrix.CreateUnit(Me.Rows).Multiply(e)) '// add to diagonal
    End Function
    ''' <summary>
    ''' Mutates e in place and returns the same reference. The loop bound is the row count, so e
    ''' needs at least as many columns as rows.
    ''' </summary>
    Public Shared Function AddToDiagonal(ByVal e(,) As Double, ByVal x As Double, Optional ByVal y As Boolean = False) As Double(,)
        For i = 0 To e.GetLength(0) - 1
            e(i, i) += x
        Next i

        Return e
    End Function
    ''' <summary>
    ''' In place on e, and e needs at least as many columns as rows.
    ''' </summary>
    Public Shared Function SubtractFromDiagonal(ByVal e(,) As Double, ByVal x As Double, Optional ByVal y As Boolean = False) As Double(,)
        For i = 0 To e.GetLength(0) - 1
            e(i, i) -= x
        Next i

        Return e
    End Function
    ''' <summary>
    ''' In place on e. x = 0 zeroes the diagonal.
    ''' </summary>
    Public Shared Function MultiplyDiagonal(ByVal e(,) As Double, ByVal x As Double, Optional ByVal y As Boolean = False) As Double(,)
        For i = 0 To e.GetLength(0) - 1
            e(i, i) *= x
        Next i

        Return e
    End Function
    ''' <summary>
    ''' In place on e. x = 0 turns a nonzero diagonal entry into ±Infinity and a zero entry into
    ''' NaN, without throwing.
    ''' </summary>
    Public Shared Function DivideDiagonal(ByVal e(,) As Double, ByVal x As Double, Optional ByVal y As Boolean = False) As Double(,)
        For i = 0 To e.GetLength(0) - 1
            e(i, i) /= x
        Next i

        Return e
    End Function


#End Region


#Region " Subtraction "

    Public Function Subtract(ByVal e As Matrix) As Matrix
        ' Same shape rule as Add(Matrix): the loops follow e's size, and the clone keeps this
        ' matrix unchanged.
        Subtract = DirectCast(Me.Clone, Matrix)

        For r = 0 To e.m_rows - 1
            For c = 0 To e.m_cols - 1
                Subtract.m_values(r, c) -= e.m_values(r, c)
            Next c
        Next r
    End Function

    Public Function SubtractFromDiagonal(ByVal e As Double) As Matrix
        ' Same rule as AddToDiagonal: this matrix needs at least Rows columns.
        Return Me.Subtract(Matrix.CreateUnit(Me.Rows).Multiply(e)) '// take away from diagonal
    End Function


#End Region

#Region " Multiplication "

    ''' <summary>
    ''' Returns a new matrix with m_rows rows and e.m_cols columns. The inner sum runs over
    ''' minColc terms only, and this method does not throw for unequal inner sizes. A 2x3 times
    ''' a 2x2 uses only the first 2 columns of this matrix.
    ''' </summary>
    Public Function Multiply(ByVal e As Matrix) As Matrix

        '// Common Dimension fault tolerance
        Dim minRow As Integer = Me.m_rows
        Dim minColc As Integer = Me.m_cols

        If minColc > Me.m_cols Then minColc = e.m_rows
        If minColc > e.m_rows Then minColc = e.m_rows

        Multiply = Matrix.CreateNull(m_rows, e.m_cols)

        For r = 0 To minRow - 1
            For c = 0 To e.m_cols - 1
                Dim total As Double = 0

                For m = 0 To minColc - 1
                    total += Me.m_values(r, m) * e.m_values(m, c)
                Next m

                Multiply.m_values(r, c) = total
            Next c
        Next r

    End Function

    Public Function MultiplyDiagonal(ByVal e As Double) As Matrix
        ' Multiplies by a Rows x Rows identity scaled by e. For a square matrix this equals
        ' scaling every element by e and returns a new matrix.
        Return Me.Multiply(Matrix.CreateUnit(Me.Rows).Multiply(e)) '// multiply by a scaled diagonal
    End Function

#End Region

#Region " Division "

    Public Function Divide(ByVal e As Matrix) As Matrix
        ' Inv is Power(-1), the element-wise reciprocal. This therefore multiplies by a matrix
        ' holding 1/e(i,j) in each cell, and a zero cell becomes Infinity.
        Return Me.Multiply(e.Inv)
    End Function

    Public Function DivideDiagonal(ByVal e As Double) As Matrix
        Return Me.Multiply(Matrix.CreateUnit(Me.Rows).Multiply(1 / e)) '// divide by a scaled diagonal
    End Function

#End Region

#Region " Dot Arithmetic "

    Public Function DotProduct(ByVal e As Matrix) As Matrix
        ' Transposes this matrix, then multiplies. For two n x 1 columns the result is a 1x1
        ' matrix holding their inner product.
        Return Me.Transpose().Multiply(e)
    End Function

    Public Shared Function ConvertToJagged(ByVal e(,) As Double) As Double()()

        Dim result(e.GetLength(0) - 1)() As Double
        For i As Integer = 0 To e.GetLength(0) - 1
            ' Each row gets its own new array, so the result shares nothing with e.
            result(i) = New Double(e.GetLength(1) - 1) {}
            For j As Integer = 0 To e.GetLength(1) - 1
                result(i)(j) = e(i, j)
            Next
        Next

        Return result

    End Function

    Public Shared Function ConvertToMatrix(ByVal e()() As Double) As Double(,)

        ' The column count comes from the first row. Every row must be at least that long, and
        ' longer rows are cut. An empty input gives an empty 0x0 array.
        Dim cols As Integer = If(e.Length > 0, e(0).Length, 0)
        Dim result(e.GetLength(0) - 1, cols - 1) As Double

        For i As Integer = 0 To e.GetLength(0) - 1
            For j As Integer = 0 To cols - 1
                result(i, j) = e(i)(j)
            Next
        Next

        Return result

    End Function

    ''' <summary>
    ''' The check compares the width of the first row of e with the row count of x. An empty e
    ''' skips the check and yields an empty result.
    ''' </summary>
    Public Shared Function Multiply(ByVal e()() As Double, ByVal x()() As Double) As Double(,)

        '// Check for matching dimensions:
        If e.Length > 0 AndAlso e(0).Length <> x.GetLength(0) Then Throw New DimensionMismatchException("b", "Matrix dimensions must match")

        '// Convert the jagged arrays to multi-dimensional arrays:
        Dim a2d(,) As Double = ConvertToMatrix(e)
        Dim b2d(,) As Double = ConvertToMatrix(x)

        Dim c2d(a2d.GetLength(0) - 1, b2d.GetLength(1) - 1) As Double

        ' Each iteration writes only row i of c2d. No two tasks touch the same cell, so the +=
        ' needs no lock. c2d starts at zero, so += accumulates the dot product of row i and
        ' column j.
        Parallel.For(0, a2d.GetLength(0), Sub(i As Integer)
                                              For j As Integer = 0 To b2d.GetLength(1) - 1
                                                  For k As Integer = 0 To b2d.GetLength(0) - 1

                                                      c2d(i, j) += a2d(i, k) * b2d(k, j)
                                                  Next
                                              Next
                                          End Sub)

        Return c2d

    End Function

    Public Function DotDivide(ByVal e As Matrix) As Matrix
        Return Transpose().Divide(e)
    End Function

    Public Function [Mod](ByVal e As Matrix) As Matrix
        ' The result takes the larger size of the two, and both loops run to it. Both matrices
        ' must therefore have that full size, or the index goes out of range.
        [Mod] = New Matrix(Math.Max(Me.m_rows, e.m_rows), Math.Max(Me.m_cols, e.m_cols))
        For x As Integer = 0 To Math.Max(Me.m_rows, e.m_rows) - 1
            For y As Integer = 0 To Math.Max(Me.m_cols, e.m_cols) - 1
                ' Double Mod keeps the sign of the dividend: 7.5 Mod 2 = 1.5 and -7 Mod 3 =
                ' -1. Mod 0 gives NaN rather than throwing.
                [Mod].m_values(x, y) = Me.m_values(x, y) Mod e.m_values(x, y) '// Set the remainder in the matrix
            Next y
        Next x
    End Function
    Public Function [Mod](ByVal e As Double) As Matrix
        [Mod] = New Matrix(Me.m_rows, Me.m_cols)
        For x As Integer = 0 To Me.m_rows - 1
            For y As Integer = 0 To Me.m_cols - 1
                ' Same Double Mod rules as above. e = 0 makes every cell NaN.
                [Mod].m_values(x, y) = Me.m_values(x, y) Mod e '// Set the remainder in the matrix
            Next y
        Next x
    End Function


#End Region

#Region " Powers, Root, Rad, Deg "

    Public Function Power(ByVal e As Matrix) As Matrix
        Power = New Matrix(Math.Max(Me.m_rows, e.m_rows), Math.Max(Me.m_cols, e.m_cols))
        For x As Integer = 0 To Math.Max(Me.m_rows, e.m_rows) - 1
            For y As Integer = 0 To Math.Max(Me.m_cols, e.m_cols) - 1
                ' Math.Pow rules apply per element, so fractional and negative exponents are
                ' used as given. A negative base with a fractional exponent gives NaN, and a
                ' result beyond the Double range becomes Infinity.
                Power.m_values(x, y) = Math.Pow(m_values(x, y), e.m_values(x, y))
            Next y
        Next x
    End Function

    ''' <summary>
    ''' Changes this matrix in place and returns Me, unlike Add(Matrix), which works on a clone.
    ''' Because Create(Double(,)) adopts the caller's array, the change also reaches that array.
    ''' Subtract, Multiply and Divide by a Double follow the same rule.
    ''' </summary>
    Public Function Add(ByVal e As Double) As Matrix
        For x As Integer = 0 To Me.m_rows - 1
            For y As Integer = 0 To Me.m_cols - 1
                Me.m_values(x, y) += e
            Next y
        Next x

        Return Me
    End Function
    Public Function Subtract(ByVal e As Double) As Matrix
        For x As Integer = 0 To Me.m_rows - 1
            For y As Integer = 0 To Me.m_cols - 1
                Me.m_values(x, y) -= e
            Next y
        Next x

        Return Me
    End Function
    Public Function Multiply(ByVal e As Double) As Matrix
        For x As Integer = 0 To Me.m_rows - 1
            For y As Integer = 0 To Me.m_cols - 1
                Me.m_values(x, y) *= e
            Next y
        Next x

        Return Me
    End Function
    Public Function Divide(ByVal e As Double) As Matrix
        For x As Integer = 0 To Me.m_rows - 1
            For y As Integer = 0 To Me.m_cols - 1
                Me.m_values(x, y) /= e
            Next y
        Next x

        Return Me
    End Function

    Public Function Power(ByVal e As Double) As Matrix
        ' Math.Pow rules apply per element. A negative base with a fractional exponent gives
        ' NaN, and 0 ^ -1 gives +Infinity.
        Power = New Matrix(Me.m_rows, Me.m_cols) '// New Powers
        For x As Integer = 0 To Me.m_rows - 1
            For y As Integer = 0 To Me.m_cols - 1
                Power.m_values(x, y) = Math.Pow(Me.m_values(x, y), e) '// Set powers to the matrix
            Next y
        Next x
    End Function

#Region "Square, Cube, Sqrt, InvSqrt, CSqrt, InvCbrt"

    Public Function DotPower(ByVal e As Integer) As Matrix
        Return Me.Power(e)
    End Function

    Public Function Sqr() As Matrix
        Return Me.DotPower(2)
    End Function

    Public Function DotSqr() As Matrix
        Return Me.DotPower(2)
    End Function

    Public Function InvSqr() As Matrix
        ' Squares first, then takes the reciprocal, so 0 gives +Infinity and 2 gives 0.25.
        Return Me.DotPower(2).Power(-1)
    End Function

    Public Function Cbrt() As Matrix
        ' 1 / 3 is floating division in VB. Math.Pow gives NaN for a negative base here, so -8
        ' gives NaN rather than -2.
        Return Me.Power(1 / 3)
    End Function

    Public Function InvCbrt() As Matrix
        Return Me.Cbrt().Power(-1)
    End Function

    Public Function Sqrt() As Matrix
        ' 1 / 2 is 0.5 in VB, because "/" always divides as Double. Negative elements give
        ' NaN.
        Return Me.Power(1 / 2)
    End Function

    Public Function InvSqrt() As Matrix
        Return Me.Sqrt().Power(-1)
    End Function

#End Region

    ''' <summary>
    '''   Computes the elementwise absolute value of this matrix.
    ''' </summary>
    '''
    Public Function Abs() As Matrix
        Abs = New Matrix(Me.m_rows, Me.m_cols) '// absolute value 

        For x As Integer = 0 To Me.m_rows - 1
            For y As Integer = 0 To Me.m_cols - 1
                Abs.m_values(x, y) = Math.Abs(Me.m_values(x, y)) '// Set positive value of each matrix value
            Next y
        Next x
    End Function

    ''' <summary>
    '''   Computes the elementwise reciprocal of this matrix.
    ''' </summary>
    '''
    Public Function Reciprocal() As Matrix
        Return Me.Power(-1)
    End Function

    Public Function Rad() As Matrix
        Rad = New Matrix(Me.m_rows, Me.m_cols) '// New Radians
        For x As Integer = 0 To Me.m_rows - 1
            For y As Integer = 0 To Me.m_cols - 1
                ' 180 becomes Math.PI.
                Rad.m_values(x, y) = Me.m_values(x, y) * (Math.PI / 180)
            Next y
        Next x
    End Function
    Public Function Deg() As Matrix
        Deg = New Matrix(Me.m_rows, Me.m_cols) '// New Degrees
        For x As Integer = 0 To Me.m_rows - 1
            For y As Integer = 0 To Me.m_cols - 1
                Deg.m_values(x, y) = Me.m_values(x, y) * (180 / Math.PI)
            Next y
        Next x
    End Function
    Public Function Root(ByVal e As Double) As Matrix
        Root = New Matrix(Me.m_rows, Me.m_cols) '// New Roots
        For x As Integer = 0 To Me.m_rows - 1
            For y As Integer = 0 To Me.m_cols - 1
                ' Uses the same Math.Pow rules as Power. e = 0 makes the exponent Infinity,
                ' and a negative element with e = 3 gives NaN.
                Root.m_values(x, y) = Me.m_values(x, y) ^ (1 / e) '// Set roots to the matrix
            Next y
        Next x
    End Function


    ''' <summary>
    '''   Rounds the elements of the Matrix.
    ''' </summary>
    ''' 
    ''' <param name="e">The number of fractional digits to keep during rounding.</param>
    ''' 
    ''' <returns>A new Matrix with the rounded values.</returns>
    ''' 
    Public Function Round(ByVal e As Integer) As Matrix
        Round = New Matrix(Me.m_rows, Me.m_cols) '// Create a new matrix

        For x As Integer = 0 To Me.m_rows - 1 '// Loop through Matrix elements
            For y As Integer = 0 To Me.m_cols - 1 '// Loop through Matrix elements
                ' Math.Round defaults to round-half-to-even, so 2.5 with e = 0 gives 2 and 3.5
                ' gives 4. e must lie between 0 and 15, or Math.Round throws.
                Round.m_values(x, y) = Math.Round(Me.m_values(x, y), e)
            Next y
        Next x
    End Function

    ''' <summary>
    '''   Flips this matrix vertically.
    ''' </summary>
    ''' 
    ''' <returns>A new flipped matrix.</returns>
    ''' 
    Public Function FlipV() As Matrix
        FlipV = New Matrix(m_rows, m_cols)
        For r As Integer = 0 To m_rows - 1
            For c As Integer = 0 To m_cols - 1
                FlipV.m_values(r, c) = m_values(m_rows - 1 - r, c)
            Next c
        Next r
    End Function

    ''' <summary>
    '''   Flips this matrix horizontally.
    ''' </summary>
    ''' 
    ''' <returns>A new flipped matrix.</returns>
    ''' 
    Public Function FlipH() As Matrix
        FlipH = New Matrix(m_rows, m_cols)
        For r As Integer = 0 To m_rows - 1
            For c As Integer = 0 To m_cols - 1
                FlipH.m_values(r, c) = m_values(r, m_cols - 1 - c)
            Next c
        Next r
    End Function

#Region " Comparison "

    ''' <summary>
    ''' Compares e with x: "~=" is True where they differ by no more than tolerance.
    ''' </summary>
    Public Shared Function Comparison(ByVal e As Double, ByVal op As String, ByVal x As Double, ByVal tolerance As Double) As Boolean
        Select Case op
            Case "~=" : Return Math.Abs(e - x) <= tolerance
        End Select
        Throw New ArgumentException("Unknown comparison '" & op & "'.", "op")
    End Function

    Public Function Exp() As Matrix '// (Equivalent to Math.E ^ this Matrix)
        Exp = New Matrix(Me.m_rows, Me.m_cols) '// New Exp
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                Exp.m_values(r, c) = Math.Exp(Me.m_values(r, c)) '// Set exp to the matrix
            Next c
        Next r
    End Function
    Public Function Log() As Matrix
        Log = New Matrix(Me.m_rows, Me.m_cols) '// New Log
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                ' 0 gives -Infinity and negative values give NaN. Log2 and Log10 follow the
                ' same rule.
                Log.m_values(r, c) = Math.Log(Me.m_values(r, c)) '// Set log to the matrix
            Next c
        Next r
    End Function
    Public Function Log2() As Matrix
        Log2 = New Matrix(Me.m_rows, Me.m_cols) '// New Log2
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                Log2.m_values(r, c) = Math.Log(Me.m_values(r, c), 2) '// Set log2 to the matrix
            Next c
        Next r
    End Function
    Public Function Log10() As Matrix
        Log10 = New Matrix(Me.m_rows, Me.m_cols) '// New Log10
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                Log10.m_values(r, c) = Math.Log10(Me.m_values(r, c)) '// Set log10 to the matrix
            Next c
        Next r
    End Function
    Public Function Acos() As Matrix
        Acos = New Matrix(Me.m_rows, Me.m_cols) '// New Acos
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                ' Values outside [-1, 1] give NaN. Asin follows the same rule.
                Acos.m_values(r, c) = Math.Acos(Me.m_values(r, c)) '// Set Acos to the matrix
            Next c
        Next r
    End Function
    Public Function Asin() As Matrix
        Asin = New Matrix(Me.m_rows, Me.m_cols) '// New Asin
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                Asin.m_values(r, c) = Math.Asin(Me.m_values(r, c)) '// Set Asin to the matrix
            Next c
        Next r
    End Function

    Public Function Atan() As Matrix
        Atan = New Matrix(Me.m_rows, Me.m_cols) '// New Atan
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                Atan.m_values(r, c) = Math.Atan(Me.m_values(r, c)) '// Set Atan to the matrix
            Next c
        Next r
    End Function

    Public Function Ceiling() As Matrix
        Ceiling = New Matrix(Me.m_rows, Me.m_cols) '// New Ceiling
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                Ceiling.m_values(r, c) = Math.Ceiling(Me.m_values(r, c)) '// Set Ceiling to the matrix
            Next c
        Next r
    End Function
    Public Function Cos() As Matrix

        Cos = New Matrix(Me.m_rows, Me.m_cols) '// New Cos
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                If Not Me.m_values(r, c) = 90 Then
                    Cos.m_values(r, c) = Math.Cos(Me.m_values(r, c)) '// Set Cos to the matrix
                Else
                    Cos.m_values(r, c) = Math.Cos(Me.m_values(r, c))
                End If

            Next c
        Next r

        Return Cos

    End Function
    Public Function Cosh() As Matrix
        Cosh = New Matrix(Me.m_rows, Me.m_cols) '// New Cosh
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                Cosh.m_values(r, c) = Math.Cosh(Me.m_values(r, c)) '// Set Cosh to the matrix
            Next c
        Next r
    End Function
    Public Function Floor() As Matrix
        Floor = New Matrix(Me.m_rows, Me.m_cols) '// New Floor
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                Floor.m_values(r, c) = Math.Floor(Me.m_values(r, c)) '// Set Floor to the matrix
            Next c
        Next r
    End Function
    Public Function Sign() As Matrix
        Sign = New Matrix(Me.m_rows, Me.m_cols) '// New Sign
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                ' Math.Sign throws ArithmeticException on NaN, so one NaN element aborts the
                ' whole call.
                Sign.m_values(r, c) = Math.Sign(Me.m_values(r, c)) '// Set Sign to the matrix
            Next c
        Next r
    End Function
    Public Function Sinh() As Matrix
        Sinh = New Matrix(Me.m_rows, Me.m_cols) '// New Sinh
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                Sinh.m_values(r, c) = Math.Sinh(Me.m_values(r, c)) '// Set Sinh to the matrix
            Next c
        Next r
    End Function
    Public Function Tan() As Matrix
        Tan = New Matrix(Me.m_rows, Me.m_cols) '// New Tan
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                ' The input is in radians, unlike Sin, which converts from degrees first.
                Tan.m_values(r, c) = Math.Tan(Me.m_values(r, c)) '// Set Tan to the matrix
            Next c
        Next r
    End Function
    Public Function Tanh() As Matrix
        Tanh = New Matrix(Me.m_rows, Me.m_cols) '// New Tanh
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                Tanh.m_values(r, c) = Math.Tanh(Me.m_values(r, c)) '// Set Tanh to the matrix
            Next c
        Next r
    End Function
    Public Function Truncate() As Matrix
        Truncate = New Matrix(Me.m_rows, Me.m_cols) '// New Truncate
        For r = 0 To Me.m_rows - 1
            For c = 0 To Me.m_cols - 1
                Truncate.m_values(r, c) = Math.Truncate(Me.m_values(r, c)) '// Set Truncate to the matrix
            Next c
        Next r
    End Function

    Public Function Transpose() As Matrix
        Transpose = New Matrix(Me.m_cols, Me.m_rows) '// New Transpose
        '// Add the values to this matrix
        For r = 0 To Me.m_rows - 1
            '// Add the values of this matrix
            For c = 0 To Me.m_cols - 1
                ' An r x c matrix becomes c x r, and cell (r, c) moves to (c, r).
                Transpose.m_values(c, r) = m_values(r, c)
            Next c
        Next r
    End Function
    ''' <summary>
    ''' Uses only e, so the instance this is called on does not matter.
    ''' </summary>
    Public Function Transpose(ByVal e As Matrix) As Matrix
        Transpose = New Matrix(e.m_cols, e.m_rows) '// New Transpose
        '// Add the values to this matrix
        For r = 0 To e.m_rows - 1
            '// Add the values of this matrix
            For c = 0 To e.m_cols - 1
                Transpose.m_values(c, r) = e.m_values(r, c)
            Next c
        Next r
    End Function
    Public Function Transpose(ByVal e(,) As Double) As Double(,)
        '// Initializes a new matrix for the transpose
        Dim o(e.GetLength(1) - 1, e.GetLength(0) - 1) As Double

        For i As Integer = 0 To e.GetLength(0) - 1
            For j As Integer = 0 To e.GetLength(1) - 1
                o(j, i) = e(i, j)
            Next j
        Next i

        Return o
    End Function


#End Region

#Region " Trig "

    Public Function Sin() As Matrix '// (Equivalent to Math.Sin of this Matrix taken in degrees)
        ' Rad returns a new matrix, so overwriting its cells leaves this matrix unchanged. The
        ' input is in degrees, so 90 gives 1.
        Sin = Me.Rad()
        For r = 0 To Sin.m_rows - 1
            For c = 0 To Sin.m_cols - 1
                Sin.m_values(r, c) = Math.Sin(Sin.m_values(r, c)) '// Set Sin to the matrix
            Next c
        Next r
    End Function


#End Region

#End Region

#Region " Matrix Manipulation "

    ''' <summary>
    '''   Adds an element to the matrix for the specificed input.
    ''' </summary> 
    ''' 
    ''' <param name="e">The value to add to the matrix elements.</param>
    '''
    ''' <remarks>
    '''   This matrix has to be big enough to accomodate another number of elements 
    '''   added by that element.
    ''' </remarks>
    ''' 
    Public Sub AddElement(ByVal e As Double)
        If m_values Is Nothing = True Then m_values = Matrix.Create(1, 1, e) : Exit Sub

        Dim grown(Me.m_rows, Me.m_cols) As Double
        For r As Integer = 0 To Me.m_rows - 1
            For c As Integer = 0 To Me.m_cols - 1
                grown(r, c) = m_values(r, c)
            Next c
        Next r
        m_values = grown

        m_values(Me.m_rows, Me.m_cols) = e
        Me.m_rows += 1
        Me.m_cols += 1
    End Sub

    ''' <summary>
    '''   Returns the element located at the specified row and column.
    ''' </summary>
    '''
    ''' <param name="e">The row number of the requested element.</param>
    ''' <param name="x">The column number of the requested element.</param>
    ''' 
    Public Function GetElement(ByVal e As Integer, ByVal x As Integer) As Double
        GetElement = m_values(e, x)
    End Function

    ''' <summary>
    '''   Sets the elements of a given row inside the matrix.
    ''' </summary>
    '''
    ''' <param name="e">The index of the row to be set.</param>
    ''' <param name="x">The row data.</param>
    ''' 
    Public Sub SetRow(ByVal e As Integer, ByVal x As Double())
        '// Loop through the columns of the row
        For c As Integer = 0 To Math.Min(m_cols, x.Length) - 1
            ' Copies Min(Cols, x.Length) values. A shorter x leaves the rest of the row
            ' unchanged, and the extra items of a longer x are ignored.
            m_values(e, c) = x(c)
        Next c
    End Sub

    ''' <summary>
    '''   Sets the elements of a given column inside the matrix.
    ''' </summary>
    '''
    ''' <param name="e">The index of the column to be set.</param>
    ''' <param name="x">The column data.</param>
    ''' 
    Public Sub SetColumn(ByVal e As Integer, ByVal x As Double())
        '// Loop through the rows of the column
        For r As Integer = 0 To Math.Min(m_rows, x.Length) - 1
            ' Copies Min(Rows, x.Length) values and leaves the rest of the column unchanged.
            m_values(r, e) = x(r)
        Next r
    End Sub

    ''' <summary>
    '''   Gets the elements of a given row inside the matrix.
    ''' </summary>
    '''
    ''' <param name="e">The index of the row to be get.</param>
    '''
    ''' <returns>The row elements.</returns>
    ''' 
    Public Function GetRow(ByVal e As Integer) As Double()
        ' Returns a copy, so writing to the array does not change the matrix.
        Dim row(Me.m_cols - 1) As Double


        For c As Integer = 0 To (m_cols) - 1
            row(c) = m_values(e, c)
        Next c

        Return row
    End Function

    ''' <summary>
    '''   Gets the elements of a given column inside the matrix.
    ''' </summary>
    '''
    ''' <param name="e">The index of the column to be get.</param>
    ''' 
    ''' <returns>The column elements.</returns>
    '''
    ''' 
    Public Function GetColumn(ByVal e As Integer) As Double()
        Dim column(m_rows - 1) As Double

        For r = 0 To (m_rows) - 1
            column(r) = m_values(r, e)
        Next r

        Return column
    End Function

    ''' <summary>
    '''   Returns a new Matrix containing a submatrix of this matrix.
    ''' </summary>
    '''
    ''' <param name="e">The number of rows of the submatrix, also its starting row.</param>
    ''' <param name="x">The number of columns of the submatrix, also its starting column.</param>
    '''
    ''' <returns>The submatrix.</returns>
    ''' 
    Public Function SubMatrix(ByVal e As Integer, ByVal x As Integer) As Matrix
        SubMatrix = New Matrix(e, x)

        For i As Integer = 0 To e - 1
            For j As Integer = 0 To x - 1
                ' Reads from row e and column x onward, so Rows must be at least 2e and Cols
                ' at least 2x. With e = 2 and x = 1 it reads rows 2 to 3 and column 1.
                SubMatrix.m_values(i, j) = m_values(e + i, x + j)
            Next j
        Next i

    End Function

    Public Function SubIndex(ByVal e As Integer, ByVal x As Integer) As Integer
        ' With Rows = 3, e = 2 and x = 1 this gives 7.
        Return Me.Rows * e + x
    End Function


#End Region


#Region " Transformations "

#Region "Rotation"

    ''' <summary>
    ''' Only the column count is checked, and any number of rows (points) is accepted.
    ''' </summary>
    Public Function Rotate(ByVal e As Double) As Matrix

        '// Dimension checking
        If Me.m_cols <> 2 Then
            Throw New DimensionMismatchException("Matrix", "Current matrix dimensions are not suitable for 2D rotation.")
        End If

        '// Computes trigonometrics beforehands
        Dim cosValue As Double = Math.Cos(e)
        Dim sinValue As Double = Math.Sin(e)

        '// Create a 2D transform for rotation
        Rotate = New Matrix(Me.m_rows, Me.m_cols) '// Create a new matrix of equal dimensions to the existing

        '// dot product of both matrices
        For i As Integer = 0 To Me.m_rows - 1
            ' Each row is a point (x, y), turned counter-clockwise by e radians. With e = PI /
            ' 2, (1, 0) becomes roughly (0, 1). Math.Cos(PI / 2) is about 6E-17, not exactly
            ' 0.
            Rotate.m_values(i, 0) = (cosValue * m_values(i, 0)) + (-sinValue * m_values(i, 1))
            Rotate.m_values(i, 1) = (sinValue * m_values(i, 0)) + (cosValue * m_values(i, 1))
        Next i

    End Function


#End Region


#End Region

#Region " Matrix Algebra "

#Region " Determinant "

#Region "Gaussian Elimination"

    ''' <summary>
    '''   Computes the determinant of this matrix.
    ''' </summary>
    '''
    ''' <returns>The determinant of the matrix.</returns> 
    ''' 
    Public Function GEDeterminant() As Double
        Return CalculateDeterminant(True)
    End Function

#End Region


    Private Function CalculateDeterminant(ByVal e As Boolean) As Double

        Dim M(,) As Double = Me.m_values
        Dim result As Double = Nothing
        ' Every exception in the block, including the non-square check, is swallowed. The
        ' method then returns result, which is Nothing for a Double, that is 0.
        Try
            If m_rows <> m_cols Then Throw New ArgumentException("Invalid operations.")

            '// work on a copy so that this matrix is left unchanged
            M = CType(M.Clone, Double(,))

            Dim detS As Integer = 1
            Dim detf As Double = 1
            Dim n As Integer = m_rows

            For i As Integer = 0 To n - 1

                Dim maxPos As Integer = i
                Dim maxItem As Double = Math.Abs(M(i, i))

                For j As Integer = i + 1 To n - 1

                    Dim cc As Double = Math.Abs(M(j, i))

                    If cc > maxItem Then
                        maxItem = cc
                        maxPos = j
                    End If
                Next

                ' Moving the row with the larger magnitude into the pivot position keeps the
                ' factor f small in the elimination below.
                If maxPos <> i Then
                    '// exchange the rows in the matrix
                    For j As Integer = 0 To M.GetLength(1) - 1
                        Dim temp As Double = M(i, j)
                        M(i, j) = M(maxPos, j)
                        M(maxPos, j) = temp
                    Next
                    ' Each row exchange multiplies the determinant by -1, so the sign is
                    ' tracked apart from the pivot product.
                    detS *= -1
                End If

                Dim items_pivot_i As Double = M(i, i)
                detf *= items_pivot_i

                For j As Integer = i + 1 To n - 1

                    ' Rows that already hold 0 in the pivot column are skipped, since
                    ' subtracting a zero multiple would change nothing.
                    If Math.Abs(M(j, i)) > 0.0F Then
                        Dim f As Double = M(j, i) / items_pivot_i
                        '// subtract the rows and replace in row j
                        For k As Integer = 0 To M.GetLength(1) - 1
                            M(j, k) -= f * M(i, k)
                        Next
                    End If

                Next

            Next

            ' The determinant is the product of the pivots, with the sign flipped once per row
            ' swap. For [[0,2],[3,4]] the rows are swapped (detS = -1), the pivots are 3 and
            ' 2, and the result is -1 * 6 = -6.
            result = detS * detf

        Catch
        End Try

        Return result
    End Function
    Public Function Det() As Double
        Return CalculateDeterminant(False)
    End Function


    ''' <summary>
    '''   Computes the adjugate of this matrix.
    ''' </summary>
    '''
    ''' <returns>The adjugate of this matrix.</returns>
    ''' 
    Public Function Adj() As Matrix
        Return Me.Transpose(Me.Cof)
    End Function
    Public Function Cof() As Matrix
        Cof = New Matrix(Me.m_rows, Me.m_cols)
        For n As Integer = 0 To Me.m_rows - 1
            For p As Integer = 0 To Me.m_cols - 1
                Cof.m_values(n, p) = Math.Pow(-1, n + p) * Minor(n, p).Det
            Next p
        Next n
    End Function
    Private Function Minor(ByVal e As Integer, ByVal x As Integer) As Matrix
        Minor = New Matrix(m_rows - 1, m_cols - 1)
        For r As Integer = 0 To m_rows - 2
            For c As Integer = 0 To m_cols - 2
                Minor.m_values(r, c) = m_values(If(r < e, r, r + 1), If(c < x, c, c + 1))
            Next c
        Next r
    End Function
    ''' <summary>
    ''' Element-wise: each entry becomes 1/value through Math.Pow. 0 gives +Infinity and -0.0
    ''' gives -Infinity.
    ''' </summary>
    Public Function Inv() As Matrix
        Return Me.Power(-1)
    End Function

#End Region


    ''' <summary>
    '''   Computes the negative value of this matrix.
    ''' </summary>
    '''
    ''' <returns>The negative value of the matrix.</returns>
    ''' 
    Public Function Neg() As Matrix
        ' Works on a copy, so this matrix is unchanged. Zero elements become -0.0.
        Neg = New Matrix(Me)

        For i As Integer = 0 To Me.m_rows - 1
            For j As Integer = 0 To Me.m_cols - 1
                Neg.m_values(i, j) *= -1 '// loop through each item in column and multiply it by -1
            Next j
        Next i

    End Function

    Public Function Rev() As Matrix
        ' Wraps m_values without copying, so the two matrices share one array.
        Return Matrix.Create(m_values)
    End Function
    Public Shared Function Rev(ByVal e(,) As Double) As Double(,)
        Dim result(e.GetLength(0) - 1, e.GetLength(1) - 1) As Double

        For i As Integer = 0 To e.GetLength(0) - 1
            For j As Integer = 0 To e.GetLength(1) - 1
                ' Reads e(j, i) into a result of e's own shape, so only square arrays stay in
                ' range.
                result(i, j) = e(j, i)
            Next j
        Next i

        Return result

    End Function

#End Region

#Region " Display "

    ''' <summary>  
    '''   Returns the largest value in the matrix.
    ''' </summary>
    '''
    Public Function Max() As Double
        Dim maxValue As Double = Double.MinValue

        ' An empty matrix returns Double.MinValue. NaN elements never win, because any
        ' comparison with NaN is false.
        For Each i As Double In m_values
            '// Checks the max value against the current iteration
            If i > maxValue Then maxValue = i
        Next i

        Return maxValue
    End Function

    Public Function Min() As Double
        ' An empty matrix returns Double.MaxValue, and NaN elements are skipped in the same
        ' way as in Max.
        Dim minValue As Double = Double.MaxValue

        For Each i As Double In m_values
            If i < minValue Then minValue = i
        Next i

        Return minValue
    End Function

    Public Function Avg() As Double
        Dim total As Double = 0

        For Each i As Double In m_values
            total += i
        Next i

        '// Devided by the total count
        Return total / m_values.Length
    End Function

    Public Function Sum() As Double
        Dim total As Double = 0
        For Each i As Double In m_values
            total += i
        Next i

        Return total
    End Function

    Public Function Var() As Double
        ' Equals the sum of squared deviations divided by the element count minus one.
        Return Math.Pow(StDev(), 2)
    End Function

    Public Function Mode() As Double
        ' Keys are boxed Doubles, so 0.1 + 0.2 and 0.3 count as different values.
        Dim ht As New Hashtable
        Dim isNew As Boolean
        For Each i As Double In m_values
            isNew = False
            SyncLock ht.SyncRoot
                If ht.ContainsKey(i) Then
                    ht(i) += 1
                Else
                    isNew = True
                    ht.Add(i, 1)
                End If
            End SyncLock
            If isNew Then ht(i) = 1
        Next i

        '// returns the item with the highest count
        Dim modeValue As Double = 0
        Dim maxCount As Integer = 0
        ' Only a strictly higher count replaces the current mode. Among equal counts the first
        ' key met wins, and Hashtable enumeration order is not defined. An empty matrix
        ' returns 0.
        For Each key As Double In ht.Keys
            If CInt(ht(key)) > maxCount Then
                maxCount = CInt(ht(key))
                modeValue = key
            End If
        Next key

        Return modeValue
    End Function

    Public Function StDev() As Double
        Dim avgg As Double = Avg()
        Dim squares As Double = 0

        For Each i As Double In m_values
            squares += Math.Pow(i - avgg, 2)
        Next i

        ' With one element, the divisor is 0. Double division then gives Infinity, or NaN when
        ' every deviation is 0, rather than an exception.
        Return Math.Sqrt(squares / (m_values.Length - 1))

    End Function

    Public Function First() As Double
        Return m_values(0, 0)
    End Function

    Public Function Last() As Double
        Return m_values(m_rows - 1, m_cols - 1)
    End Function

    ''' <summary>
    ''' Returns the number of rows, not the number of elements. Avg and StDev use the element
    ''' count instead. For a 2x3 matrix whose elements sum to 12, Avg is 12 / 6 = 2.
    ''' </summary>
    Public Function Count() As Double
        Return m_rows
    End Function

    'TO CSV ************************************************************************************

    Public Function ToCSV() As String

        ToCSV = ""
        '// Create a new output
        Dim sb As New StringBuilder

        '// Loop through values
        For r As Integer = 0 To m_rows - 1
            For c As Integer = 0 To m_cols - 1
                ' CStr formats with the current culture, so the decimal separator can be a
                ' comma. The delimiter is a tab, and every row, including the last, ends with
                ' a newline.
                sb.Append(CStr(m_values(r, c)))

                '// Set the delimiter
                If c <> m_cols - 1 Then sb.Append(Chr(9))
            Next c

            '// Put in a new line
            sb.AppendLine()
        Next r

        '// Set the items to a string
        ToCSV = sb.ToString

    End Function

#End Region

#Region " Decomposition "

    'RREF AND FRIENDS **************************************************************************

    Public Function RREF() As Matrix
        Return Matrix.Create(ReduceToRREF(m_values))
    End Function
    ''' <summary>
    ''' Counts the nonzero diagonal entries of this matrix as it stands, without reducing it
    ''' first.
    ''' </summary>
    Public Function Rank() As Integer
        Rank = 0

        For i As Integer = 0 To Math.Min(m_rows, m_cols) - 1
            If m_values(i, i) <> 0 Then Rank += 1
        Next i
    End Function
    ''' <summary>
    ''' Works directly on e and returns that same array. RREF and EigenValues pass m_values, so
    ''' calling them changes this matrix's own values.
    ''' </summary>
    Public Function ReduceToRREF(ByVal e(,) As Double) As Double(,)

        SortData(e)

        For i As Integer = 0 To e.GetLength(0) - 1
            For j As Integer = 0 To e.GetLength(1) - 1

                If Not i = j Then
                    e(i, j) /= e(j, j)

                    For l As Integer = 0 To e.GetLength(0) - 1
                        e(l, j) = e(l, j) / e(j, j)
                        e(l, i) = e(i, j) - e(l, j) * e(i, j)
                    Next
                End If
            Next
        Next

        Return e

    End Function
    Public Shared Sub SortData(ByRef e(,) As Double)

        For row As Integer = 0 To e.GetLength(0) - 1
            For col As Integer = 0 To e.GetLength(1) - 1

                If (e(0, col) <> 0) Then

                    For innercol As Integer = 0 To e.GetLength(1) - 1
                        e(row, innercol) /= e(0, col)

                    Next

                    Exit For
                End If
            Next

            If row < e.GetLength(0) Then
                Dim Dim3Row(e.Length - 1) As Double
                Dim AuxilaryArray2D(0, (e.Length / e.GetLength(0)) - 1) As Double
                Dim AuxilaryRow As Integer = 0

                For Dim2Row As Integer = 0 To e.GetLength(0) - 1
                    If Dim2Row <> row Then

                        For DIm2Col As Integer = 0 To e.GetLength(1) - 1
                            Dim3Row(Dim2Row + DIm2Col * e.GetLength(0)) = e(Dim2Row, DIm2Col)
                        Next
                    ElseIf Dim2Row = row Then

                        For DIm2Col As Integer = 0 To e.GetLength(1) - 1
                            AuxilaryArray2D(0, DIm2Col) = e(Dim2Row, DIm2Col)
                        Next

                        AuxilaryRow = 1
                        Exit For
                    End If
                Next

                For AuxRow As Integer = AuxilaryRow To e.GetLength(0) - 1
                    For AuxCol As Integer = 0 To e.GetLength(1) - 1
                        Dim3Row(AuxRow + AuxCol * e.GetLength(0)) = e(AuxRow, AuxCol)
                    Next
                Next

                For k As Integer = 0 To Dim3Row.Length - 1
                    e(k Mod e.GetLength(0), k \ e.GetLength(0)) = Dim3Row(k)
                Next

                For NextRow As Integer = row + 1 To e.GetLength(0) - 1

                    If Not e(NextRow, row) = 0 Then
                        Dim Factor As Double = e(NextRow, row) / e(row, row) 'normalization constant

                        For NextRowCol As Integer = 0 To e.GetLength(1) - 1
                            e(NextRow, NextRowCol) -= AuxilaryArray2D(0, NextRowCol) * Factor

                        Next
                    End If

                Next
            End If

        Next

    End Sub

    ''' <summary>
    ''' Dividing by the larger magnitude keeps r at most 1, so r * r cannot overflow where e * e
    ''' might. For (3, 4): r = 0.75, and 4 * Sqrt(1.5625) = 5. Both zero gives 0.
    ''' </summary>
    Public Shared Function Hypotenuse(ByVal e As Double, ByVal x As Double) As Double
        Dim r As Double
        If Math.Abs(e) > Math.Abs(x) Then
            r = x / e
            r = Math.Abs(e) * Math.Sqrt(1 + r * r)
        ElseIf x <> 0 Then
            r = e / x
            r = Math.Abs(x) * Math.Sqrt(1 + r * r)
        Else
            r = 0
        End If
        Return r
    End Function

    'EigenValues *******************************************************************************

    Public Function EigenValues() As Double()
        Dim reduced(,) As Double = ReduceToRREF(m_values)
        Dim values(Math.Min(reduced.GetLength(0), reduced.GetLength(1)) - 1) As Double

        For i As Integer = 0 To values.Length - 1
            ' Takes the diagonal of the reduced array, Min(rows, cols) values. ReduceToRREF
            ' has already changed m_values by this point.
            values(i) = reduced(i, i)
        Next

        Return values
    End Function

    Public Function EigenVectors() As Double(,)
        Return Matrix.Create(DiagonalMatrix()).Multiply(Matrix.Create(ReduceToRREF(m_values))).Value
    End Function

    Public Function DiagonalMatrix() As Double(,)
        Dim values() As Double = EigenValues()
        Dim result(values.Length - 1, values.Length - 1) As Double

        For i As Integer = 0 To values.Length - 1
            result(i, i) = values(i)
        Next

        Return result
    End Function

#End Region

#Region " Kronecker - "

    ''' <summary>
    '''   Computes the Kronecker product of two matrices.
    ''' </summary>
    ''' 
    ''' <param name="e">The left hand side of the Kronecker product.</param>
    ''' <param name="x">The right hand side of the Kronecker product.</param>
    ''' 
    ''' <returns>The Kronecker product of the two matrices.</returns>
    ''' 
    Public Shared Function Kronecker(ByVal e()() As Double, ByVal x()() As Double) As Double(,)

        ' These are aliases of the inputs, not copies. Nothing here writes to them.
        Dim a2d()() As Double = e
        Dim b2d()() As Double = x

        Dim aCols As Integer = If(a2d.Length > 0, a2d(0).Length, 0)
        Dim bCols As Integer = If(b2d.Length > 0, b2d(0).Length, 0)

        ' Rows multiply and columns multiply: 2x2 with 2x3 gives 4x6. Column counts come from
        ' each first row, so every row must be at least that long.
        Dim c2d(a2d.Length * b2d.Length - 1, aCols * bCols - 1) As Double

        For i As Integer = 0 To a2d.Length - 1
            For j As Integer = 0 To aCols - 1
                For k As Integer = 0 To b2d.Length - 1
                    For l As Integer = 0 To bCols - 1
                        ' Block (i, j) of the result is a(i)(j) times the whole of b, placed
                        ' at row offset i * bRows and column offset j * bCols.
                        c2d(i * b2d.Length + k, j * bCols + l) = a2d(i)(j) * b2d(k)(l)
                    Next
                Next
            Next
        Next

        Return c2d

    End Function

    ''' <summary>
    '''   Computes the Kronecker product of this matrix and another.
    ''' </summary>
    ''' <param name="e">The right hand side of the Kronecker product.</param>
    ''' 
    ''' <returns>The Kronecker product of the two matrices.</returns>
    ''' 
    Public Function Kronecker(ByVal e As Matrix) As Matrix
        Return Matrix.Create(Kronecker(ConvertToJagged(m_values), ConvertToJagged(e.m_values)))
    End Function
    Public Function Covariance() As Matrix
        Return Matrix.Create(Covariance(m_values))
    End Function
    Public Function Correlation() As Matrix
        Return Matrix.Create(Correlation(m_values))
    End Function
    Public Function Center() As Matrix
        Return Matrix.Create(Center(m_values))
    End Function
    Public Function ZScores() As Matrix
        Return Matrix.Create(ZScores(m_values))
    End Function
    Public Shared Function Covariance(ByVal e(,) As Double) As Double(,)
        Dim centered(,) As Double = Center(e)

        ' centered is Rows x Cols, so the product is Cols x Cols. Divide(Double) scales that
        ' fresh product in place.
        Return Matrix.Create(centered).Transpose().Multiply(Matrix.Create(centered)).Divide(e.GetLength(0) - 1).Value
    End Function
    Public Shared Function Covariance(ByVal e(,) As Double, ByVal x() As Double) As Double(,)
        Dim centered(,) As Double = Center(e, x)

        Return Matrix.Create(centered).Multiply(Matrix.Create(centered).Transpose()).Divide(e.GetLength(0) - 1).Value
    End Function
    Public Shared Function Correlation(ByVal e(,) As Double) As Double(,)
        Dim scaled(,) As Double = Standardize(e, Variance(e, Mean(e)))

        Return Matrix.Create(scaled).Multiply(Matrix.Create(scaled).Transpose()).Divide(e.GetLength(1) - 1).Value
    End Function
    Public Shared Function Correlation(ByVal e(,) As Double, ByVal x() As Double, ByVal y() As Double) As Double(,)
        Dim scaled(,) As Double = Standardize(Center(e, x, True), y, True)

        Return Matrix.Create(scaled).Multiply(Matrix.Create(scaled).Transpose()).Value
    End Function



    Public Shared Function StandardDeviation(ByVal e(,) As Double) As Double()
        Return Sqrt(Variance(e, Mean(e)))
    End Function
    Public Shared Function StandardDeviation(ByVal e(,) As Double, ByVal x() As Double) As Double()
        Return Sqrt(Variance(e, x))
    End Function
    Public Shared Function ZScores(ByVal e(,) As Double) As Double(,)
        Dim v() As Double = Variance(e, Mean(e))
        For j As Integer = 0 To v.Length - 1
            v(j) /= e.GetLength(0) - 1
        Next
        Return Standardize(Center(e), v)
    End Function
    Public Shared Function ZScores(ByVal e(,) As Double, ByVal x() As Double, ByVal y() As Double) As Double(,)
        '// Dimension checks
        If x.Length <> e.GetLength(1) OrElse y.Length <> e.GetLength(1) Then Throw New DimensionMismatchException("", "Vector lengths must match the rank of the matrix.")

        Return Standardize(Center(e, x), y, True)
    End Function

    Public Shared Function Standardize(ByVal e(,) As Double, ByVal x() As Double, Optional ByVal y As Boolean = False) As Double(,)
        Dim result(e.GetLength(0) - 1, e.GetLength(1) - 1) As Double

        For i As Integer = 0 To e.GetLength(0) - 1
            For j As Integer = 0 To e.GetLength(1) - 1
                ' Column j is divided by the square root of x(j), so x needs at least one
                ' entry per column. x(j) = 0 gives ±Infinity, or NaN for a zero element.
                result(i, j) = e(i, j) / Math.Sqrt(x(j))
            Next
        Next

        Return result
    End Function

    Public Shared Function Sqrt(ByVal e() As Double) As Double()
        Dim result(e.Length - 1) As Double

        For i As Integer = 0 To e.Length - 1
            result(i) = Math.Sqrt(e(i))
        Next

        Return result
    End Function
    Public Shared Function Sqrt(ByVal e(,) As Double) As Double(,)
        Dim result(e.GetLength(0) - 1, e.GetLength(1) - 1) As Double

        For i As Integer = 0 To e.GetLength(0) - 1
            For j As Integer = 0 To e.GetLength(1) - 1
                result(i, j) = Math.Sqrt(e(i, j))
            Next
        Next

        Return result
    End Function
    Public Shared Function Center(ByVal e(,) As Double, Optional ByVal x As Boolean = False) As Double(,)
        Return Center(e, Mean(e))
    End Function
    Public Shared Function Center(ByVal e(,) As Double, ByVal x() As Double, Optional ByVal y As Boolean = False) As Double(,)
        Dim result(e.GetLength(0) - 1, e.GetLength(1) - 1) As Double

        For i As Integer = 0 To e.GetLength(0) - 1
            For j As Integer = 0 To e.GetLength(1) - 1
                ' Subtracts x(j) from every element of column j. x needs at least one entry
                ' per column.
                result(i, j) = e(i, j) - x(j)
            Next
        Next

        Return result
    End Function


    Public Shared Function Variance(ByVal e(,) As Double, ByVal x() As Double) As Double()
        Dim centered(,) As Double = Center(e, x, True)
        Dim _variance(centered.GetLength(1) - 1) As Double

        For i As Integer = 0 To centered.GetLength(0) - 1
            For j As Integer = 0 To centered.GetLength(1) - 1
                ' Accumulates the sum of squared deviations per column without dividing by any
                ' count. A column {1, 3} with mean 2 gives 1 + 1 = 2.
                _variance(j) += centered(i, j) ^ 2
            Next
        Next

        Return _variance
    End Function

    Public Shared Function Mean(ByVal e(,) As Double) As Double()
        Return Mean(e, 0)
    End Function
    Public Shared Function Mean(ByVal e(,) As Double, ByVal x As Integer) As Double()
        ' x = 0 gives one mean per column, each over the rows. x = 1 gives one mean per row.
        ' For a 2x3 matrix, x = 0 gives 3 values, each a sum of 2 elements divided by 2. Any
        ' other x makes GetLength throw.
        Dim _mean(e.GetLength(1 - x) - 1) As Double

        For i As Integer = 0 To e.GetLength(0) - 1
            For j As Integer = 0 To e.GetLength(1) - 1
                If x = 0 Then _mean(j) += e(i, j) Else _mean(i) += e(i, j)
            Next
        Next

        For i As Integer = 0 To _mean.Length - 1
            _mean(i) /= e.GetLength(x)
        Next

        Return _mean
    End Function

    Public Shared Function Scatter(ByVal e(,) As Double, ByVal x() As Double, ByVal y As Double, ByVal [as] As Integer) As Double(,)
        '// Determine in which dimension the scattering will be throw

        Dim centered(,) As Double

        Select Case [as]
            Case Vertical : centered = Center(e, x)
            Case Horizontal : centered = Matrix.Create(Center(Matrix.Create(e).Transpose().Value, x)).Transpose().Value
        End Select

        Return Matrix.Create(centered).Multiply(Matrix.Create(centered).Transpose()).Divide(y).Value
    End Function

#End Region

#Region " Cloning "

    Public Overridable Function Clone() As Object Implements ICloneable.Clone
        ' The copy constructor copies every element, so the clone shares no array with this
        ' matrix.
        Dim vector As New Matrix(Me)

        Return vector
    End Function

    Public Overrides Function ToString() As String
        ' Returns Object's text, which is the type name. ToCSV gives the values.
        Return MyBase.ToString

    End Function

#End Region

End Class
