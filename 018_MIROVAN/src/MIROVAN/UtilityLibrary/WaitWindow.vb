' Runs a worker delegate while a modal AppShell.WaitForm is shown, then hands the outcome back to
' the caller. Each Show overload builds a private WaitWindow and calls executeEvent. That method
' stores the delegate and arguments in Friend fields that the form reads through the owner it is
' given. The result comes back in the form's Tag, and an Exception found there is rethrown on the
' calling thread. While the form is up, Message and Cancel act on it. WaitWindowEventArgs carries
' the owner, the argument list and a settable Result.
Imports System.ComponentModel
Imports System.Threading.SynchronizationContext

Namespace MIROVAN.UtilityLibrary
Public NotInheritable Class WaitWindow

	Private mWaitForm As AppShell.WaitForm
	Friend _workerHandler As EventHandler(Of WaitWindowEventArgs)
	Friend _workerArguments As List(Of Object)

	Public Shared Function Show(ByVal workerMethod As EventHandler(Of WaitWindowEventArgs)) As Object
		Return Show(workerMethod, "Please wait...")
	End Function
	Public Shared Function Show(ByVal workerMethod As EventHandler(Of WaitWindowEventArgs), ByVal message As String) As Object
		' An empty list is passed rather than Nothing, so _workerArguments always holds a list.
		Return New WaitWindow().executeEvent(workerMethod, message, New List(Of Object))
	End Function
	Public Shared Function Show(ByVal workerMethod As EventHandler(Of WaitWindowEventArgs), ByVal message As String, ByVal ParamArray args As Object()) As Object
		Return New WaitWindow().executeEvent(workerMethod, message, New List(Of Object)(args))
	End Function

	''' <summary>
	''' The constructor is private, so instances come only from the Show overloads.
	''' </summary>
	Private Sub New()

	End Sub

	Public WriteOnly Property Message() As String
		Set(ByVal value As String)
			' mWaitForm is set only inside executeEvent, so this works only while a wait is
			' running.
			mWaitForm.SetMessage(value)
		End Set
	End Property


	Public Sub Cancel()
		' Invoke marshals Close onto the thread that owns the form, so Cancel can be called from
		' another thread.
		mWaitForm.Invoke(New MethodInvoker(AddressOf mWaitForm.Close))
	End Sub

	Private Function executeEvent(ByVal workerMethod As EventHandler(Of WaitWindowEventArgs), ByVal message As String, ByVal args As List(Of Object)) As Object
		' The form runs the worker once it shows and closes when the worker is done.
		_workerHandler = workerMethod
		' Both fields are set before the form is built with Me, so it can read them.
		_workerArguments = args
		mWaitForm = New AppShell.WaitForm(Me)
		mWaitForm.SetMessage(message)
		mWaitForm.ShowDialog()
		' Tag is read before Dispose, and ShowDialog blocks until the form closes.
		Dim result As Object = mWaitForm.Tag
		mWaitForm.Dispose()
		' Throwing the stored object again replaces its stack trace with this location.
		If TypeOf result Is Exception Then Throw DirectCast(result, Exception)
		Return result
	End Function

End Class

Public Class WaitWindowEventArgs
	Inherits System.EventArgs

	Sub New(ByVal owner As WaitWindow, ByVal args As List(Of Object))
		MyBase.New()
		_window = owner
		_arguments = args
	End Sub

	Private _window As WaitWindow
	Public ReadOnly Property Window() As WaitWindow
		Get
			Return _window
		End Get
	End Property

	Private _arguments As List(Of Object)

	Public ReadOnly Property Arguments() As List(Of Object)
		Get
			Return _arguments
		End Get
	End Property

	Private _result As Object
	Property Result() As Object
		Get
			Return _result
		End Get
		Set(ByVal value As Object)
			_result = value
		End Set
	End Property

End Class
End Namespace
