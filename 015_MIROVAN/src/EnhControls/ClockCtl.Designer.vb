Namespace EnhControls
Partial Class ClockCtl
    Inherits System.Windows.Forms.UserControl

    'Control overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Control Designer
    Private components As System.ComponentModel.IContainer

    ' NOTE: The following procedure is required by the Component Designer
    ' It can be modified using the Component Designer.
    ' Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.UpdateTimer = New System.Windows.Forms.Timer(Me.components)
        '
        'UpdateTimer
        '
        '
        'ClockCtl
        '
        Me.DoubleBuffered = True
        Me.Name = "ClockCtl"
        Me.ResumeLayout(False)

    End Sub

    Private WithEvents UpdateTimer As System.Windows.Forms.Timer

End Class
End Namespace
