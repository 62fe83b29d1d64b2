' Holds a shared state-machine initializer declared for event handling and two evaluation flags
' that start False; all five subs are empty, so calling them in any order changes nothing.
Imports StateMachine
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Runtime.CompilerServices
Imports Microsoft.Win32
Imports System.Windows.Forms

Namespace Monitoring
	''' <summary>
	''' Security Layer Methods
	''' </summary>
	Module EvaluationState
		Public WithEvents EvaluationMonitor As StateInitializer = New StateInitializer
		Public IsEvaluationActive As Boolean = False
		Public IsEvaluationWarned As Boolean = False

		Sub ResetState()

		End Sub

		Sub ResetEvaluation()

		End Sub

		Sub InitializeLockdown()

		End Sub

		Sub CheckEnvironment()

		End Sub

		Private Sub ClearState()

		End Sub

	End Module
End Namespace
