<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class JSonTreeView

    Private components As System.ComponentModel.IContainer

    Private WithEvents imgTreeList As System.Windows.Forms.ImageList

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.imgTreeList = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'JSonTreeView
        '
        Me.Name = "JSonTreeView"
        Me.ResumeLayout(False)

    End Sub

End Class
