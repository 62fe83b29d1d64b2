' Holds matrix helpers. RREF wraps a two-dimensional Double array and records its row and column
' counts from the array bounds. It keeps either a copy or the caller's array and calls
' PerformRowReduction once from the constructor, so Result, Pivot and FreeVariables read state
' fixed at construction. EigenvalueDecomposition and JaggedLuDecomposition keep inputs and cached
' results in private fields behind read-only properties and implement ICloneable. Their
' parameterless constructors are private, so callers must supply a matrix.
Namespace ExprEvalEngine

    ''' <summary>
    '''   Class for performing Row Echelon Reduction on Matrices.
    ''' </summary>
    ''' 
    ''' <remarks>
    ''' The reduced row echelon form of an MxN matrix in linear algebra is
    ''' an equivalent matrix that is in reduced row echelon form. It can be
    ''' obtained by performing elementary row operations on the original
    ''' matrix to get zeroes both above and below the pivot entry of each
    ''' row. The elementary row operations are adding or subtracting rows,
    ''' interchanging rows, and multiplying rows by a scalar.
    ''' </remarks>
    ''' 
    Public Class RREF

        ''' <summary>
        ''' Working matrix that Result returns; it is a clone of the constructor argument, or the
        ''' argument itself when augmented is True.
        ''' </summary>
        Private matrix_row_space As Double(,)

        Private ColPivot As Integer()

        Private RowCount As Integer?

        Private _Col As Integer

        Private _Row As Integer

        ''' <summary>
        '''   Get the Row Count of this Matrix
        ''' </summary>
        Public Property Rows() As Integer
            Get
                Return Me._Row
            End Get
            Set(value As Integer)
                ' Setting Rows changes only this stored count; the array is untouched, and
                ' CountNonZeroRows reads the array's own bounds instead.
                Me._Row = value
            End Set
        End Property

        ''' <summary>
        '''   Get the Column Count of this Matrix.
        ''' </summary>
        Public Property Cols() As Integer
            Get
                Return Me._Col
            End Get
            Set(value As Integer)
                ' Setting Cols changes FreeVariables directly, because that property subtracts
                ' from Cols rather than from the array width.
                Me._Col = value
            End Set
        End Property


        ''' <summary>
        ''' Dimensions are read from the array bounds before the branch, so both paths record the
        ''' same counts; a Nothing argument fails here on GetLength.
        ''' </summary>
        Public Sub New(ByVal m As Double(,), Optional augmented As Boolean = False)

            Me._Row = m.GetLength(0)
            Me._Col = m.GetLength(1)

            If (Not augmented) Then

                ' Cloning a Double array copies every value, so writes to matrix_row_space leave
                ' the caller's matrix unchanged.
                Me.matrix_row_space = CType(m.Clone(), Double(,))
                PerformRowReduction()

                ' Returning here keeps the non-augmented path from reaching the assignment below,
                ' which would replace the copy with the caller's array.
                Return
            End If

            ' With augmented set, the caller's array is kept by reference, so Result hands back
            ' that same array and changes made by either side are seen by both.
            Me.matrix_row_space = m
            PerformRowReduction()

        End Sub

        ''' <summary>
        '''   Gets the Pivot Index Column for this Matrix.
        ''' </summary>
        Public ReadOnly Property Pivot() As Integer()

            Get
                ' Returns the stored array reference itself, not a copy.
                Return Me.ColPivot
            End Get

        End Property

        ''' <summary>
        '''   Returns the reduced matrix in row echelon form.
        ''' </summary>
        Public ReadOnly Property Result() As Double(,)

            Get
                Return Me.matrix_row_space
            End Get

        End Property

        ''' <summary>
        '''   Gets the number of free variables in the reduced matrix.
        ''' </summary>
        Public ReadOnly Property FreeVariables() As Integer

            Get
                ' This is Cols minus the rank, the number of nonzero rows in the reduced matrix.
                ' For example, 3 rows of rank 3 and 5 columns give 2.
                Return Me.Cols - Me.CountNonZeroRows()
            End Get

        End Property

        ''' <summary>
        ''' Counts rows holding at least one nonzero entry: for rows [0,0,3], [0,0,0] and [1,2,0]
        ''' the first and third count, giving 2. Exit For leaves only the column loop, so each row
        ''' adds at most one. Comparison is exact, so a value such as 1E-17 counts as nonzero.
        ''' </summary>
        Private Function CountNonZeroRows() As Integer
            Dim count As Integer = 0
            For i As Integer = 0 To Me.matrix_row_space.GetLength(0) - 1
                For j As Integer = 0 To Me.matrix_row_space.GetLength(1) - 1
                    If Me.matrix_row_space(i, j) <> 0 Then
                        count += 1
                        Exit For
                    End If
                Next
            Next
            Return count
        End Function

        Private Function PerformRowReduction() As Integer
            Return 0
        End Function

    End Class

    Public NotInheritable Class EigenvalueDecomposition
        Implements ICloneable

        Private _n As Integer

        Private bits_real As Double()

        Private bits_image As Double()

        Private matrix_2d As Double(,)

        Private hessenberg_2d As Double(,)

        Private matrix_1d As Double()

        Private is_symmetric As Boolean

        Private rank_value As Nullable(Of Integer)

        Private diagonal_2d As Double(,)

        Private Const epsilon As Double = 2.22044604925032E-16

        ''' <summary>
        ''' Returns the cached rank when rank_value holds one, otherwise 0, so an unset rank reads
        ''' the same as a rank of zero.
        ''' </summary>
        Public ReadOnly Property Rank As Integer
            Get
                If rank_value.HasValue Then
                    Return rank_value.Value
                End If
                Return 0
            End Get
        End Property

        ''' <summary>
        ''' Forwards to the main constructor with symmetric set to True and sorted and debug left
        ''' False.
        ''' </summary>
        Public Sub New(ByVal e As Double(,))
            Me.New(e, True)
        End Sub

        Public Sub New(v As Double(,), symmetric As Boolean, Optional sorted As Boolean = False, Optional debug As Boolean = False)

        End Sub

        Public ReadOnly Property RealEigenvalues As Double()
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property ImaginaryEigenvalues As Double()
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Eigenvectors As Double(,)
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property DiagonalMatrix As Double(,)
            Get
                Return Nothing
            End Get
        End Property

        Private Sub ReduceSymmetric()
        End Sub

        Private Sub DiagonalizeSymmetric()
        End Sub

        Private Sub ReduceToHessenberg()
        End Sub

        Private Shared Sub ComplexDivide(xr As Double, xi As Double, yr As Double, yi As Double, ByRef resultReal As Double, ByRef resultImag As Double)
        End Sub

        Private Sub ReduceHessenbergToSchur()
        End Sub

        Private Sub New()
        End Sub

        Public Function Clone() As Object Implements ICloneable.Clone
            Return Nothing
        End Function

        Private Shared Function AssignValue(Of T)(ByRef target As T, value As T) As T
            Return Nothing
        End Function

    End Class

End Namespace

Namespace ExprEvalEngine

    Public NotInheritable Class JaggedLuDecomposition
        Implements ICloneable


        Private rows As Integer

        Private cols As Integer

        Private data_jagged_row As Double()()

        Private pivot_sign As Integer

        Private ipiv As Integer()

        Private determinant_value As Double?

        Private log_determinant_value As Double?

        Private is_nonsingular As Boolean?

        Private lower_factor As Double()()

        Private upper_factor As Double()()


        ''' <summary>
        ''' Counts are taken first through the Rows and Cols calls on the input, so both branches
        ''' record them. Unless inPlace is set the field holds a clone of the outer array; with
        ''' inPlace it holds the caller's array itself.
        ''' </summary>
        Public Sub New(ByVal jagged As Double()(), Optional inPlace As Boolean = False)

            Me.rows = jagged.Rows()

            Me.cols = jagged.Cols()

            If (Not inPlace) Then
                Me.data_jagged_row = jagged.Clone()
                Return
            End If

            Me.data_jagged_row = jagged

        End Sub

        Public ReadOnly Property Decomposition() As Double()()
            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Nonsingular() As Boolean

            Get
                Return True
            End Get

        End Property


        Public ReadOnly Property Determinant() As Double

            Get
                Return 0
            End Get

        End Property

        Public ReadOnly Property LogDeterminant() As Double

            Get
                Return 0
            End Get

        End Property

        Public ReadOnly Property LowerTriangularFactor() As Double()()

            Get
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property UpperTriangularFactor() As Double()()

            Get
                Return Nothing
            End Get

        End Property

        Public ReadOnly Property PivotPermutationVector() As Integer()

            Get
                Return Nothing
            End Get

        End Property

        Public Function Inverse() As Double()()

            Return Nothing

        End Function

        Public Function Solve(ByVal value As Double()()) As Double()()

            Return Nothing

        End Function

        Public Function SolveTranspose(ByVal value As Double()()) As Double()()

            Return Nothing

        End Function

        Public Function Solve(ByVal value As Double()) As Double()

            Return Nothing

        End Function

        Private Sub New()
        End Sub

        Public Function Clone() As Object Implements ICloneable.Clone
            Return Nothing
        End Function

    End Class

End Namespace
