' Holds a design-time array editor that leaves form creation and the multi-select choice to the
' base ArrayEditor. It also holds paint event arguments that carry an optional brush and dispose
' of it along with themselves.
Imports System.ComponentModel.Design
Imports System.Windows.Forms.Design
Imports System.ComponentModel.Design.Serialization
Imports MIROVAN.UtilityLibrary

Namespace EnhControls

    Public Class ElementArrayEditor
        Inherits System.ComponentModel.Design.ArrayEditor

        Sub New(ByVal itemType As Type)
            ' The item type passed here sets the element type the editor creates and shows.
            MyBase.New(itemType)
        End Sub

        Protected Overrides Function CreateCollectionForm() As System.ComponentModel.Design.CollectionEditor.CollectionForm
            Return MyBase.CreateCollectionForm()
        End Function
        Protected Overrides Function CanSelectMultipleInstances() As Boolean
            Return MyBase.CanSelectMultipleInstances
        End Function

    End Class

    Public Class ClockPaintEventArgs
        Inherits PaintEventArgs
        Public Property Brush As Brush

        Sub New(ByVal graphics As Graphics, ByVal clipRect As Rectangle)
            MyBase.New(graphics, clipRect)
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' The brush is released only on an explicit Dispose, not on the finalizer path.
            If disposing Then
                ' Leaving Brush as Nothing is allowed; the check skips disposal then.
                If Not Me.Brush Is Nothing Then Me.Brush.Dispose()
            End If

            MyBase.Dispose(disposing)
        End Sub

    End Class
End Namespace
