Imports System.Web.UI.WebControls

''' <summary>
''' Base class for built-in functions backed by a delegate. Evaluation is handed to Call_.
''' </summary>
Public Class FunctionDelegate
    Inherits FunctionBase

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal name As String)
        MyBase.New()
        Me.Name = name
    End Sub

    Public Sub New(ByVal name As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        Me.New(name, Nothing, delegate_, min_args, max_args)
    End Sub 'New

    Public Sub New(ByVal name As String, ByVal description As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New()
        Me.delegate_ = delegate_
        Me.Name = name
        Me.Description = description
        Me.MinParameters = min_args
        Me.MaxParameters = max_args
    End Sub 'New

    Public Property [Delegate]() As [Delegate]
        Get
            Return Me.delegate_
        End Get
        Set(ByVal value As [Delegate])
            Me.delegate_ = value
        End Set
    End Property


    ''' <summary>
    ''' Evaluate a function
    ''' </summary>
    Public Overrides Function Evaluate(ByVal args As Object(), ByVal eval As Parse.TreeEvaluator) As Object
        ' Args holds the current arguments only while the call runs. If Call_ throws, the clearing
        ' lines are skipped and Args keeps this call's array.
        Me.Args = args
        Evaluate = Call_(args, eval)
        Erase Me.Args
        Me.Args = Nothing
    End Function

#Region "Implementation"

    ''' <summary>
    ''' The arguments of the call that is running.
    ''' </summary>
    Public Property Args As Object()

    ''' <summary>
    ''' Calls the delegate: one taking (arguments, evaluator) gets both, one taking only the
    ''' argument array gets that, one taking nothing is called as it is.
    ''' </summary>
    Private Function Call_(ByVal args As Object(), ByVal eval As Parse.TreeEvaluator) As Object
        Select Case Me.delegate_.Method.GetParameters().Length
            Case 0 : Return Me.delegate_.DynamicInvoke()
            Case 1 : Return Me.delegate_.DynamicInvoke(New Object() {args})
            Case Else : Return Me.delegate_.DynamicInvoke(args, eval)
        End Select
    End Function

    Public Shared Function ParseList(ByVal s As String, Optional ByVal Delim As String = ",") As String()
        ' Returns a one-element array holding s unchanged.
        Return New String() {s}
    End Function
#End Region

    Private delegate_ As [Delegate] 'delegate
End Class
