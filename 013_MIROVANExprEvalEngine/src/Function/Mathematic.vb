' Groups numeric routines as shared members of a FunctionDelegate subclass. Its four constructors
' forward a name, an optional description, a delegate and optional argument bounds to the base.
' Many routines pair an overload taking an Object array with typed overloads taking Integer, Long
' or Double, so the body that runs depends on VB overload resolution of the argument types at the
' call site. Option Strict forbids implicit narrowing, which steers Long and Double arguments
' toward the Double overloads. A nested Operators enum lists operator and function kinds as
' sequential integers starting at zero.
Option Explicit On
Option Strict On
Option Infer Off

Namespace [Function]

    Public Class Mathematic

        Inherits FunctionDelegate

#Region " Method Declaration "

        Sub New()
            MyBase.New()
        End Sub

        Sub New(ByVal Name As String)
            MyBase.New(Name)
        End Sub

        ''' <summary>
        ''' As in the other overloads, an omitted minArgs or maxArgs reaches the base as 0, because
        ''' Nothing for an Integer is 0.
        ''' </summary>
        Sub New(ByVal Name As String, _
                ByVal [Function] As [Delegate], _
                Optional ByVal minArgs As Integer = Nothing, _
                Optional ByVal maxArgs As Integer = Nothing)
            MyBase.New(Name, [Function], minArgs, maxArgs)
        End Sub

        Sub New(ByVal Name As String, _
                ByVal Description As String, _
                ByVal [Function] As [Delegate], _
                Optional ByVal minArgs As Integer = Nothing, _
                Optional ByVal maxArgs As Integer = Nothing)
            MyBase.New(Name, Description, [Function], minArgs, maxArgs)
        End Sub

#End Region

#Region " Sequences, series, and other fancy stuff "

        ''' <summary>
        ''' Only an Object() argument matches this overload; scalar arguments go to the Integer or
        ''' Double forms below.
        ''' </summary>
        Public Shared Function BellNumber( _
            ByVal args() As Object) As Object
            Return Nothing
        End Function

        ''' <summary>
        ''' BellNumber(5) binds here because the literal is an Integer. BellNumber(5.0), or a Long
        ''' variable, binds to the Double overload, since Long widens to Double but, under Option
        ''' Strict, cannot narrow to Integer.
        ''' </summary>
        Public Shared Function BellNumber(ByVal n As Integer) As Object
            Return Nothing
        End Function

        Public Shared Function BellNumber(ByVal n As Double) As Object
            Return Nothing
        End Function

        Public Shared Function EulerNumber( _
            ByVal args() As Object) As Object
            Return Nothing
        End Function

        ''' <summary>
        ''' EulerNumber(3, 1) matches both parameters exactly and binds here. EulerNumber(3, 1.0)
        ''' forces k to Double, so the Integer 3 widens and the Double overload is chosen.
        ''' </summary>
        Public Shared Function EulerNumber( _
            ByVal n As Integer, _
            ByVal k As Integer) As Double
            Return 0
        End Function

        Public Shared Function EulerNumber( _
            ByVal n As Double, _
            ByVal k As Double) As Double
            Return 0
        End Function

        Public Shared Function Factorial( _
            ByVal args() As Object) As Object
            Return Nothing
        End Function

        ''' <summary>
        ''' The bracketed [Double] in the next overload names the same type as Double; the brackets
        ''' do not change resolution.
        ''' </summary>
        Public Shared Function Factorial( _
            ByVal n As Integer) As Double
            Return 0
        End Function

        Public Shared Function Factorial( _
            ByVal n As [Double]) As Double
            Return 0
        End Function

        Public Shared Function BinomialCoeff( _
            ByVal args() As [Object]) As Object
            Return Nothing
        End Function

        ''' <summary>
        ''' BinomialCoeff(5, 2) binds here: 5 widens to Double, and k = 2 matches Integer exactly,
        ''' which is more specific than the Double/Double form. BinomialCoeff(5, 2.5) can only bind
        ''' to the Double/Double form.
        ''' </summary>
        Public Shared Function BinomialCoeff( _
            ByVal n As Double, _
            ByVal k As Integer) As Double
            Return 0
        End Function

        Public Shared Function BinomialCoeff( _
            ByVal n As Double, _
            ByVal k As Double) As Double
            Return 0
        End Function

        Public Shared Function BernoulliNumber( _
            ByVal args() As Object) As Object
            Return Nothing
        End Function

        Public Shared Function BernoulliNumber( _
            ByVal n As Integer, _
            ByVal k As Integer) As Double
            Return 0
        End Function

        Public Shared Function BernoulliNumber( _
            ByVal n As Double, _
            ByVal k As Double) As Double
            Return 0
        End Function

        Public Shared Function HarmonicNumber( _
            ByVal args() As Object) As Object
            Return Nothing
        End Function

        ''' <summary>
        ''' HarmonicNumber(4) picks this Integer form and HarmonicNumber(4.0) the one-Double form.
        ''' HarmonicNumber(4, 2) goes to the Double/Integer pair, and HarmonicNumber(4, 2.0) to the
        ''' Double/Double pair.
        ''' </summary>
        Public Shared Function HarmonicNumber( _
            ByVal n As Integer) As Double
            Return 0
        End Function

        Public Shared Function HarmonicNumber( _
            ByVal n As Double) As Double
            Return 0
        End Function

        Public Shared Function HarmonicNumber( _
            ByVal n As Double, _
            ByVal m As Integer) As Double
            Return 0
        End Function

        Public Shared Function HarmonicNumber( _
            ByVal n As Double, _
            ByVal m As Double) As Double
            Return 0
        End Function

        ''' <summary>
        ''' VB names are case-insensitive, so callers may write CatalanNumber and still reach these
        ''' overloads.
        ''' </summary>
        Public Shared Function catalanNumber( _
            ByVal n As Integer) As Double
            Return 0
        End Function

        Public Shared Function catalanNumber( _
            ByVal n As Double) As Double
            Return 0
        End Function

        Public Shared Function FibonacciNumber( _
            ByVal args() As Object) As Object
            Return Nothing
        End Function

        ''' <summary>
        ''' Takes and returns Long; an Integer argument widens to Long implicitly, but a Double
        ''' argument needs an explicit conversion under Option Strict.
        ''' </summary>
        Public Shared Function GetFibonacci( _
            ByVal n As Long) As Long
            Return 0
        End Function

        Public Shared Function LucasNumber( _
            ByVal n As Integer) As Double
            Return 0
        End Function

        Public Shared Function LucasNumber( _
            ByVal n As Double) As Double
            Return 0
        End Function

        Public Shared Function ContinuedFraction( _
            ByVal args() As Object) As Object
            Return Nothing
        End Function

#End Region

        Public Shared Function EulerPolynomial( _
            ByVal args() As Object) As Object
            Return Nothing
        End Function

        Public Shared Function EulerPolynomial( _
            ByVal n As Integer, _
            ByVal x As Double) As Double
            Return 0
        End Function

        Public Shared Function EulerPolynomial( _
            ByVal n As Double, _
            ByVal x As Double) As Double
            Return 0
        End Function

#Region " Single Value Function/numeric "

#Region " Addition/subtraction numeric "

        ''' <summary>
        ''' Unlike most Object-array entry points in the sequence region, this one returns Double
        ''' rather than Object.
        ''' </summary>
        Public Shared Function Power(ByVal e() As Object) As Double
            Return 0
        End Function

        Public Shared Function Power(ByVal e As Double, ByVal x As Double) As Double
            Return 0
        End Function

        ''' <summary>
        ''' The brackets let the VB keyword Mod serve as the method name; the enum member [Mod]
        ''' below uses the same escape.
        ''' </summary>
        Public Shared Function [Mod](ByVal e() As Object) As Double
            Return 0
        End Function

        Public Shared Function [Mod](ByVal e As Double, ByVal x As Double) As Double
            Return 0
        End Function

#End Region

#Region " Multiplication/division numeric "

        Public Shared Function Div(ByVal e() As Object) As Double
            Return 0
        End Function

        Public Shared Function Div(ByVal e As Double, ByVal x As Double) As Double
            Return 0
        End Function

#End Region

#Region " Complex and members "

        ''' <summary>
        ''' Returns Decimal while IEEERemainder returns Double. Decimal widens to Double, so
        ''' assigning this result to a Double compiles under Option Strict, but the reverse needs an
        ''' explicit conversion.
        ''' </summary>
        Public Shared Function Remainder(ByVal e() As Object) As [Decimal]
            Return 0
        End Function

        Public Shared Function IEEERemainder(ByVal e() As Object) As Double
            Return 0
        End Function

#End Region

#Region " Experimental "

        ''' <summary>
        ''' Ln has only a Double form and no Object-array overload.
        ''' </summary>
        Public Shared Function Ln( _
                ByVal e As Double) As Double
            Return 0
        End Function

        Public Shared Function Log2( _
                ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function Log10(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function Exp(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function Exp(ByVal e As Double) As Double
            Return 0
        End Function

        Public Shared Function InvSqr(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function InvSqr(ByVal e As Double) As Double
            Return 0
        End Function

        Public Shared Function Sqr(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function Sqr(ByVal e As Double) As Double
            Return 0
        End Function

#End Region

#Region " Rotating/translation/exp-log "

        Public Shared Function Sqrt(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function InvSqrt(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function InvSqrt(ByVal e As Double) As Double
            Return 0
        End Function

        Public Shared Function InvCbrt(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function InvCbrt(ByVal e As Double) As Double
            Return 0
        End Function

        ''' <summary>
        ''' Overloads are resolved by signature, not position, so this Sqrt(Double) and the
        ''' Sqrt(args()) above form one overload set.
        ''' </summary>
        Public Shared Function Sqrt(ByVal e As Double) As Double
            Return 0
        End Function

        Public Shared Function Cbrt(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function Cbrt(ByVal e As Double) As Double
            Return 0
        End Function

        Public Shared Function Root(ByVal args() As Object) As Double
            Return 0
        End Function

#End Region

#Region " Arithmetic and Algebra "

        Public Shared Function Abs(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function Abs(ByVal e As Double) As Double
            Return 0
        End Function

        ''' <summary>
        ''' Int32 is the same type as Integer, so the result can be used as an Integer without
        ''' conversion.
        ''' </summary>
        Public Shared Function Compare(ByVal args() As Object) As Int32
            Return 0
        End Function

        Public Shared Function Sign(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function Sign(ByVal e As Double) As Double
            Return 0
        End Function

        Public Shared Function Floor(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function Floor(ByVal e As Double) As Double
            Return 0
        End Function

        Public Shared Function Ceiling(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function Ceiling(ByVal e As Double) As Double
            Return 0
        End Function

        ''' <summary>
        ''' Log(2.0, 8.0) binds here; passing an Object() binds to the Log(args()) overload declared
        ''' further down.
        ''' </summary>
        Public Shared Function Log(ByVal e As Double, ByVal x As Double) As Double
            Return 0
        End Function

        Public Shared Function Round(ByVal args() As Object) As Double
            Return 0
        End Function

        ''' <summary>
        ''' Round(2.5, 1) binds here. Round(2.5, 1.0) fails to compile under Option Strict, because
        ''' 1.0 cannot narrow to Integer and no Double/Double overload exists.
        ''' </summary>
        Public Shared Function Round(ByVal e As Double, ByVal x As Integer) As Double
            Return 0
        End Function

        Public Shared Function ULP(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function ULP(ByVal e As Double) As Double
            Return 0
        End Function

        Public Shared Function Log(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function Truncate(ByVal args() As Object) As Double
            Return 0
        End Function

        ''' <summary>
        ''' Returns String rather than a number, like the Get-prefixed routines below.
        ''' </summary>
        Public Shared Function Partition(ByVal args() As Object) As String
            Return Nothing
        End Function

#Region " Modular Arithmetics "

        ''' <summary>
        ''' Each Double-returning Redc routine in this region has a Get-prefixed twin with the same
        ''' Object-array parameter that returns String, for example RedcP and GetRedcP, or RedcAV
        ''' and GetRedcAV.
        ''' </summary>
        Public Shared Function RedcP(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function RedcD(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function RedcA(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function GetRedcP(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function GetRedcD(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function GetRedcA(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function RedcPV(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function RedcDV(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function RedcAV(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function GetRedcPV(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function GetRedcDV(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function GetRedcAV(ByVal args() As Object) As String
            Return Nothing
        End Function

#End Region

#End Region

#End Region

#Region " Higher Order Function "

        ''' <summary>
        ''' Plus, Minus and Multiply return Object, whereas the similarly named Add, Subtract and
        ''' Product below return Double and have String-returning Get twins.
        ''' </summary>
        Public Shared Function Plus(ByVal args() As Object) As Object
            Return Nothing
        End Function

        Public Shared Function Minus(ByVal args() As Object) As Object
            Return Nothing
        End Function

        Public Shared Function Multiply(ByVal args() As Object) As Object
            Return Nothing
        End Function

        ''' <summary>
        ''' Square(3.0, 2) binds here; as with Round, a Double second argument does not compile
        ''' under Option Strict.
        ''' </summary>
        Public Shared Function Square(ByVal e As Double, ByVal x As Integer) As Double
            Return 0
        End Function

        Public Shared Function Square(ByVal e() As Object) As Double
            Return 0
        End Function

#End Region

#Region " Single Binary Operators "

        ''' <summary>
        ''' Follows the same pairing as the Redc region: every Incr variant returning Double has a
        ''' Get-prefixed String twin taking the same Object array.
        ''' </summary>
        Public Shared Function IncrP(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function IncrD(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function IncrA(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function GetIncrP(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function GetIncrD(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function GetIncrA(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function IncrPV(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function IncrDV(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function IncrAV(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function GetIncrPV(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function GetIncrDV(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function GetIncrAV(ByVal args() As Object) As String
            Return Nothing
        End Function

        ''' <summary>
        ''' Add, Subtract, Product and Divide each pair with GetAdd, GetSubtract, GetProduct and
        ''' GetDivide, which take the same arguments but return String.
        ''' </summary>
        Public Shared Function Add(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function GetAdd(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function Subtract(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function GetSubtract(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function Product(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function GetProduct(ByVal args() As Object) As String
            Return Nothing
        End Function

        Public Shared Function Divide(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function GetDivide(ByVal args() As Object) As String
            Return Nothing
        End Function

#End Region

#Region " Versatile Functions "

        ''' <summary>
        ''' GCD(12, 18) binds to this overload and returns Integer. GCD(12, 18.0) widens 12 to
        ''' Double and binds to the [Double] overload, which returns Double.
        ''' </summary>
        Public Shared Function GCD(ByVal n1 As Integer, ByVal n2 As Integer) As Integer
            Return 0
        End Function

        Public Shared Function GCD(ByVal n1 As [Double], ByVal n2 As [Double]) As [Double]
            Return 0
        End Function

        Public Shared Function GCD(ByVal args() As Object) As [Double]
            Return 0
        End Function

        ''' <summary>
        ''' Unlike GCD, the Integer overload of LCM returns Double, so its result needs no widening
        ''' when mixed with the Double forms.
        ''' </summary>
        Public Shared Function LCM(ByVal x As Integer, ByVal y As Integer) As Double
            Return 0
        End Function

        Public Shared Function LCM(ByVal x As Double, ByVal y As Double) As Double
            Return 0
        End Function

        Public Shared Function LCM(ByVal args() As Object) As Double
            Return 0
        End Function

#End Region

#Region " Expotential or Function Equations "

        Public Shared Function Exponential(ByVal args() As Object) As Double
            Return 0
        End Function

        Public Shared Function InvExponential(ByVal args() As Object) As Double
            Return 0
        End Function

#End Region

#Region " Advanced Functions Algebraic style "

        Public Shared Function Reciprocal(ByVal args() As Object) As Object
            Return Nothing
        End Function

#End Region

#Region " Multiple Binary Operators "

        Public Shared Function Op(ByVal args() As Object) As Object
            Return Nothing
        End Function

#End Region

#Region " Gradient functions "

        Public Shared Function Clamp(ByVal args() As Object) As Object
            Return Nothing
        End Function

#End Region

#Region " Enumerations and constants "

        ''' <summary>
        ''' Members take implicit sequential values: None = 0, Plus = 1, Multiply = 3, Product = 4,
        ''' Divide = 5, Rad = 51 and Deg = 52. Inserting or reordering a member shifts every later
        ''' value, which changes the meaning of any integer already stored or compared.
        ''' </summary>
        Public Enum Operators As Integer
            None
            Plus
            Minus
            Multiply
            ''' <summary>
            ''' Product is a separate member from Multiply, with value 4 versus 3, so the two are
            ''' not interchangeable when switched on.
            ''' </summary>
            Product
            Divide
            Remainder
            Power
            Root
            Square
            [Mod]
            Log
            Round
            Int
            Negate
            Abs
            Exp
            Reciprocal
            Truncate
            Ceiling
            Floor
            Sqr
            InvSqr
            Sqrt
            Cbrt
            InvSqrt
            InvCbrt
            Ulp
            Acos
            Arcosh
            Arcoth
            Arsech
            Arcsch
            Asin
            Atan
            Artanh
            Arsinh
            Ctan
            Cos
            Cosh
            Cosec
            Coth
            Csch
            Sa
            Sin
            Sinh
            Sec
            Sech
            Sinc
            Tan
            Tanh
            Rad
            Deg
        End Enum

#End Region

    End Class

End Namespace
