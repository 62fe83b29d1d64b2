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
    End Sub

    Public Sub New(ByVal name As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New()
        Me.delegate_ = delegate_
    End Sub 'New

    Public Sub New(ByVal name As String, ByVal description As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New()
        Me.delegate_ = delegate_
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

    Public Shared Function ParseList(ByVal s As String, Optional ByVal Delim As String = ",") As String()
        ' Returns a one-element array holding s unchanged.
        Return New String() {s}
    End Function
#End Region

    Private delegate_ As [Delegate] 'delegate
End Class
