Imports System
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
''' <summary>
''' Delegate types for selection and option-change events.
''' </summary>
Public Delegate Sub ObjectSelected(ByVal sender As Object, ByVal e As PropertyEventArgs)
Public Delegate Sub OptionChanged(ByVal sender As Object, ByVal e As OptionEventArgs)

''' <summary>
''' Sent when the selection changes: the selected shapes and whether undo and redo are possible.
''' </summary>
Public Class PropertyEventArgs
    Inherits EventArgs

    Public Sub New(ByVal Shapes As Shape(), ByVal CanRedo As Boolean, ByVal CanUndo As Boolean)
        Me.Shapes = Shapes
        Me.CanRedo = CanRedo
        Me.CanUndo = CanUndo
    End Sub

    Public ReadOnly Property Shapes As Shape()
    Public ReadOnly Property CanRedo As Boolean
    Public ReadOnly Property CanUndo As Boolean
End Class

''' <summary>
''' Sent when the canvas control's drawing option changes, for example back to "select".
''' </summary>
Public Class OptionEventArgs
    Inherits EventArgs

    Public Sub New(ByVal [Option] As String)
        Me.Option = [Option]
    End Sub

    Public ReadOnly Property [Option] As String
End Class
