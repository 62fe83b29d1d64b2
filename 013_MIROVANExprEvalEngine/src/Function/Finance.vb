' Exposes the Microsoft.VisualBasic Financial functions to the evaluator. Each shared member reads
' its inputs by position from the Object argument array, in the library's parameter order,
' converts them to Double through A, and forwards them to the Financial method of the same name.
' Due turns a numeric timing argument into a DueDate.
Namespace [Function]
Public Class Finance
    Inherits FunctionDelegate
    Public Sub New()
        'Blank
    End Sub
    Public Sub New(ByVal e As String)
        MyBase.New(e)
    End Sub
    Public Sub New(ByVal e As String, ByVal x As [Delegate], Optional ByVal y As Integer = 0, Optional ByVal [as] As Integer = 0)
        MyBase.New(e, x, y, [as])
    End Sub
    Public Sub New(ByVal e As String, ByVal x As String, ByVal y As [Delegate], Optional ByVal [as] As Integer = 0, Optional ByVal [by] As Integer = 0)
        MyBase.New(e, x, y, [as], [by])
    End Sub
    Public Shared Function DDB(ByVal e As Object()) As Object
        ' A fifth argument sets the declining-balance factor; leaving it out gives 2,
        ' double-declining balance.
        Return Financial.DDB(A(e, 0), A(e, 1), A(e, 2), A(e, 3), A(e, 4, 2))
    End Function
    Public Shared Function FV(ByVal e As Object()) As Object
        Return Financial.FV(A(e, 0), A(e, 1), A(e, 2), A(e, 3), Due(e, 4))
    End Function
    Public Shared Function IPmt(ByVal e As Object()) As Object
        Return Financial.IPmt(A(e, 0), A(e, 1), A(e, 2), A(e, 3), A(e, 4), Due(e, 5))
    End Function
    Public Shared Function NPer(ByVal e As Object()) As Object
        Return Financial.NPer(A(e, 0), A(e, 1), A(e, 2), A(e, 3), Due(e, 4))
    End Function
    Public Shared Function Pmt(ByVal e As Object()) As Object
        Return Financial.Pmt(A(e, 0), A(e, 1), A(e, 2), A(e, 3), Due(e, 4))
    End Function
    Public Shared Function PPmt(ByVal e As Object()) As Object
        Return Financial.PPmt(A(e, 0), A(e, 1), A(e, 2), A(e, 3), A(e, 4), Due(e, 5))
    End Function
    Public Shared Function PV(ByVal e As Object()) As Object
        Return Financial.PV(A(e, 0), A(e, 1), A(e, 2), A(e, 3), Due(e, 4))
    End Function
    Public Shared Function Rate(ByVal e As Object()) As Object
        ' The order is NPer, Pmt, PV, FV, due flag and guess; an omitted guess becomes 0.1, the
        ' starting point of the library's iterative solve.
        Return Financial.Rate(A(e, 0), A(e, 1), A(e, 2), A(e, 3), Due(e, 4), A(e, 5, 0.1))
    End Function
    Public Shared Function SLN(ByVal e As Object()) As Object
        Return Financial.SLN(A(e, 0), A(e, 1), A(e, 2))
    End Function
    Public Shared Function SYD(ByVal e As Object()) As Object
        Return Financial.SYD(A(e, 0), A(e, 1), A(e, 2), A(e, 3))
    End Function
    Public Shared Function NPV(ByVal e As Object()) As Object
        ' The first argument is the rate and every later one is a cash flow in period order: (0.1,
        ' -100, 60, 60) gives rate 0.1 and flows {-100, 60, 60}. A Nothing flow converts to 0 here
        ' rather than going through A.
        Dim values() As Double = e.Skip(1).Select(Function(v) Convert.ToDouble(v)).ToArray()
        Return Financial.NPV(A(e, 0), values)
    End Function
    Public Shared Function IRR(ByVal e As Object()) As Object
        ' Every argument is a cash flow; no guess is passed, so the library's default starting
        ' guess applies.
        Dim values() As Double = e.Select(Function(v) Convert.ToDouble(v)).ToArray()
        Return Financial.IRR(values)
    End Function

    ''' <summary>
    ''' Argument i as a Double, or fallback where the call leaves it out.
    ''' </summary>
    Private Shared Function A(ByVal e As Object(), ByVal i As Integer, Optional ByVal fallback As Double = 0) As Double
        If e Is Nothing OrElse i >= e.Length OrElse e(i) Is Nothing Then Return fallback
        Return Convert.ToDouble(e(i))
    End Function
    Private Shared Function Due(ByVal e As Object(), ByVal i As Integer) As DueDate
        ' Any nonzero flag means payment at the start of each period, and 0 or an omitted flag
        ' means the end. So Pmt(0.01, 12, 1000) uses FV 0 and EndOfPeriod.
        Return If(A(e, i) <> 0, DueDate.BegOfPeriod, DueDate.EndOfPeriod)
    End Function

End Class
    End Namespace
