Namespace [Function]

#Region "Class Statistic"

    <System.ComponentModel.LicenseProvider(GetType(MIROVAN.ExprEvalEngine.NoLicenseProvider))> _
    Public Class Statistic
        Inherits FunctionDelegate

        ''' <summary>
        ''' Each constructor passes its arguments unchanged to FunctionDelegate; parameterCount and
        ''' default fall back to 0 when omitted.
        ''' </summary>
        Sub New()
            MyBase.New()
        End Sub

        Sub New(ByVal name As String)
            MyBase.New(name)
        End Sub

        Sub New(ByVal name As String, ByVal subProgram As [Delegate], Optional ByVal parameterCount As Integer = 0, Optional ByVal [default] As Integer = 0)
            MyBase.New(name, subProgram, parameterCount, [default])
        End Sub

        Sub New(ByVal name As String, description As String, ByVal subProgram As [Delegate], Optional ByVal parameterCount As Integer = 0, Optional ByVal [default] As Integer = 0)
            MyBase.New(name, description, subProgram, parameterCount, [default])
        End Sub

#Region "Functions"

        ''' <summary>
        ''' No Try here: Cast is lazy, so only the first item must be a String or
        ''' InvalidCastException is thrown, and an empty array makes First throw
        ''' InvalidOperationException; both reach the caller.
        ''' </summary>
        Public Shared Function First(params As Object()) As Object
            Return params.[Select](Of Object)(Function(obj) obj).Cast(Of String)().First()
        End Function

        ''' <summary>
        ''' Last enumerates the whole array, so every item, not just the last one, must be a String
        ''' for the cast to succeed.
        ''' </summary>
        Public Shared Function Last(params As Object()) As Object
            Return params.[Select](Of Object)(Function(obj) obj).Cast(Of String)().Last()
        End Function

        ''' <summary>
        ''' Returns True at the first item equal to Boolean True and ignores the rest. A Nothing
        ''' item reached before that throws NullReferenceException, and the Catch turns it into
        ''' False: {False, Nothing, True} gives False.
        ''' </summary>
        Public Shared Function Exists(params As Object()) As Boolean
            Try
                For Each p In params
                    If p.Equals(True) Then Return True
                Next
                Return False
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Worked example: {"2.5", 3, True} gives 2.5 + 3 + 1 = 6.5 under a culture that uses a dot
        ''' as decimal separator. A string that cannot be parsed makes the whole sum 0.
        ''' </summary>
        Public Shared Function Sum(params As Object()) As Double
            Try
                Dim total As Double = 0
                For Each item In params
                    total += Convert.ToDouble(item)
                Next
                Return total
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' An empty array returns the Integer 0 before dividing. Because Sum already returns 0 on a
        ''' bad item, such input averages to 0 rather than failing.
        ''' </summary>
        Public Shared Function Avg(params As Object()) As Object
            Try
                Dim total As Double = Sum(params)
                Dim count As Integer = params.Length
                If count.Equals(0) Then Return 0
                Return total / count
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Zeros and Booleans are left out of both the total and the count. For {2, 0, 4, True},
        ''' True converts to 1 but is skipped as a Boolean, so the result is 6 / 2 = 3; an array
        ''' with no qualifying item gives 0.
        ''' </summary>
        Public Shared Function AvgNonZero(params As Object()) As Object
            Try
                Dim total As Double = 0
                Dim count As Integer = 0
                For Each item In params
                    If Not Convert.ToDouble(item).Equals(0.0) AndAlso Not TypeOf item Is Boolean Then
                        total += Convert.ToDouble(item)
                        count += 1
                    End If
                Next
                If count.Equals(0) Then Return 0
                Return total / count
            Catch
                Return Nothing
            End Try
        End Function

        Public Shared Function Median(params As Object()) As Object
            Dim total As Integer = 0
            Return total / 2
        End Function

        Public Shared Function MedianIf(params As Object()) As Object
            Dim total As Integer = 0
            Return total / 2
        End Function

        ''' <summary>
        ''' Sum of squares: {3, 4} gives 9 + 16 = 25.
        ''' </summary>
        Public Shared Function SSqr(params As Object()) As Double
            Try
                Dim total As Double = 0
                For Each item In params
                    total += Convert.ToDouble(item) ^ 2
                Next
                Return total
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Sample variance, dividing by n - 1: {2, 4, 6} has mean 4 and squared deviations 4 + 0 +
        ''' 4 = 8, so 8 / 2 = 4. A single item gives 0 / 0, which is NaN in Double arithmetic and
        ''' throws nothing.
        ''' </summary>
        Public Shared Function Var(params As Object()) As Double
            Dim aveg As Double = Avg(params)
            Dim total As Double = 0I
            Dim value As Double
            Try
                For Each item In params
                    value = Convert.ToDouble(item) - aveg
                    total += value * value
                Next
                Return total / (params.Length - 1)
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Boxes the Doubles into an Object array so the same Avg can compute the mean; the rest
        ''' matches the Object overload.
        ''' </summary>
        Public Shared Function Var(params As Double()) As Double
            Dim aveg As Double = Avg(params.Cast(Of Object)().ToArray())
            Dim total As Double = 0I
            Dim value As Double
            Try
                For Each item In params
                    value = Convert.ToDouble(item) - aveg
                    total += value * value
                Next
                Return total / (params.Length - 1)
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Population variance, dividing by n instead of n - 1: {2, 4, 6} gives 8 / 3 ≈ 2.667.
        ''' </summary>
        Public Shared Function VarIf(params As Object()) As Double
            Dim aveg As Double = Avg(params)
            Dim total As Double = 0I
            Dim value As Double
            Try
                For Each item In params
                    value = Convert.ToDouble(item) - aveg
                    total += value * value
                Next
                Return total / params.Length
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Square root of the sample variance: {2, 4, 6} gives √4 = 2.
        ''' </summary>
        Public Shared Function StDev(params As Object()) As Double
            Dim subSum As Double = Var(params)
            Return Math.Sqrt(subSum)
        End Function

        ''' <summary>
        ''' Raising to 1/2 equals a square root, so this is the population standard deviation: {2,
        ''' 4, 6} gives √2.667 ≈ 1.633.
        ''' </summary>
        Public Shared Function StDevIf(params As Object()) As Double
            Dim subSum As Double = VarIf(params)
            Return subSum ^ (1 / 2)
        End Function

        Public Shared Function Max(params As Object()) As Double
            Try
                ' An empty array is replaced by a one-element array holding Nothing, which
                ' converts to 0, so the maximum of no items is 0 rather than Double.MinValue.
                params = If(params.Length > 0, params, New Object(0) {})
                Dim maxValue As Double = Double.MinValue
                Dim factValue As Double
                For Each item In params
                    factValue = Convert.ToDouble(item)
                    If factValue > maxValue Then maxValue = factValue
                Next
                Return maxValue
            Catch
                Return Nothing
            End Try
        End Function

        Public Shared Function Min(params As Object()) As Double
            Try
                ' Same empty-array handling as Max, so the minimum of no items is 0 rather than
                ' Double.MaxValue.
                params = If(params.Length > 0, params, New Object(0) {})
                Dim minValue As Double = Double.MaxValue
                Dim factValue As Double
                For Each item In params
                    factValue = Convert.ToDouble(item)
                    If factValue < minValue Then minValue = factValue
                Next
                Return minValue
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' An empty array throws IndexOutOfRangeException, which the Catch turns into 0.
        ''' </summary>
        Public Shared Function DiffFirst(params As Object()) As Double
            Try
                Return Convert.ToDouble(params(0))
            Catch
                Return Nothing
            End Try
        End Function

        Public Shared Function DiffLast(params As Object()) As Double
            Try
                Return Convert.ToDouble(params(params.Length - 1))
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Max and Min each catch their own failures and return 0: {2, 9, 5} gives 9 - 2 = 7, and
        ''' an empty array gives 0 - 0 = 0.
        ''' </summary>
        Public Shared Function Range(params As Object()) As Double
            Try
                Dim maxValue As Double = Max(params)
                Dim minValue As Double = Min(params)
                Return maxValue - minValue
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Counts every item, including Nothing and non-numeric ones.
        ''' </summary>
        Public Shared Function Freq(params As Object()) As Long
            Try
                Return params.Length
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Counts only items that are Booleans set to True; the string "True" or the number 1 is
        ''' not counted.
        ''' </summary>
        Public Shared Function FreqR(params As Object()) As Long
            Try
                Dim countTrue As Long = 0
                For Each item In params
                    If TypeOf item Is Boolean AndAlso Convert.ToBoolean(item) Then
                        countTrue += 1
                    End If
                Next
                Return countTrue
            Catch
                Return Nothing
            End Try
        End Function

        Public Shared Function Mode(params As Object()) As Object
            Dim total As Integer = 0
            Return total / 2
        End Function

        ''' <summary>
        ''' The rms of a set of numbers is the square root of the average of the squares of the numbers.
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Rms(params As Object()) As Double
            ' √(SSqr / n): {3, 4} gives √(25 / 2) ≈ 3.536. An empty array gives √(0 / 0), that is
            ' NaN.
            Dim quare As Double = SSqr(params)
            Dim count As Integer = params.Length
            Dim rmsValue As Double = quare / count
            Return Math.Sqrt(rmsValue)
        End Function

        ''' <summary>
        ''' Same computation as Rms.
        ''' </summary>
        Public Shared Function RmsIf(params As Object()) As Double
            Dim quare As Double = SSqr(params)
            Dim count As Integer = params.Length
            Dim rmsValue As Double = quare / count
            Return Math.Sqrt(rmsValue)
        End Function

        ''' <summary>
        ''' Delegates to Sum, so the same conversion rules and the 0 on failure apply.
        ''' </summary>
        Public Shared Function SumIf(params As Object()) As Double
            Return Sum(params)
        End Function

        ''' <summary>
        ''' Unlike Avg there is no empty check, and Double division by zero does not throw, so an
        ''' empty array returns NaN instead of reaching the Catch.
        ''' </summary>
        Public Shared Function AvgIf(params As Object()) As Double
            Try
                Dim total As Double = Sum(params)
                Dim count As Integer = params.Length
                Return total / count
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Compute the geometric mean
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GeometricMean(params As Object()) As Double
            ' nth root of the product: {2, 8} gives 16^(1/2) = 4. A negative product raised to a
            ' fractional power gives NaN, for example {-2, 8}.
            Try
                Dim total As Double = 1
                Dim item As Double
                Dim count As Integer = params.Length
                For Each obj As Object In params
                    item = Convert.ToDouble(obj)
                    total = total * item
                Next
                Return total ^ (1 / count)
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Compute the entropy
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function Entropy(params As Object()) As Double
            ' entropy = -sum(freq * log(freq)/log(2))
            Dim total As Double = 0
            ' Items are treated as probabilities: {0.5, 0.5} gives -(0.5·-1 + 0.5·-1) = 1 bit. An
            ' item of 0 gives 0 · -Infinity = NaN, which is not an exception, so the Catch does
            ' not handle it.
            Try
                Dim value As Double
                For Each item In params
                    value = Convert.ToDouble(item)
                    total = total + value * Log2(value)
                Next
                Return -total
            Catch
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Base-2 logarithm by change of base: Log2(8) = 3. It returns -Infinity for 0 and NaN for
        ''' negative input.
        ''' </summary>
        Private Shared Function Log2(num As Double) As Double
            Return Math.Log(num) / Math.Log(2)
        End Function

        ''' <summary>
        ''' Compute the Shannon entropy
        ''' </summary>
        ''' <param name="params"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function ShannonEntropy(params As Object()) As Double
            ' Same formula as Entropy but with no Try, so a conversion failure reaches the caller
            ' as an exception instead of 0.
            Dim total As Double = 0
            Dim value As Double
            For Each item In params
                value = Convert.ToDouble(item)
                total = total + value * Log2(value)
            Next
            Return -total
        End Function

#End Region

    End Class
#End Region



End Namespace
