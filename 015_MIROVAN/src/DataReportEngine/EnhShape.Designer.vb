Namespace DataReportEngine
Partial Class EnhShape
    Inherits System.Windows.Forms.Control

    Protected Overrides Sub Dispose(ByVal e As Boolean)

        MyBase.Dispose(e)

    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container()
    End Sub

End Class
End Namespace
