<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class XSDDiagramBase

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub dispose(ByVal disposing As Boolean)
        If disposing Then
            If (Not Me.components Is Nothing) Then
                Me.components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        '
        'XSDDiagramBase
        '
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Name = "XSDDiagramBase"
    End Sub

End Class
