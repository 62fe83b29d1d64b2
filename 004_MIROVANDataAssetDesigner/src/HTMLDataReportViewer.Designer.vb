<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class HTMLDataReportViewer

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.WaitDial = New MIROVAN.EnhControls.ProgressIndicator()
        Me.ReportBuilder1 = New HTMLDataReportBuilder(Me)
        Me.DataConnect1 = New DataFileConnect()
        Me.SuspendLayout()
        '
        'WaitDial
        '
        Me.WaitDial.Name = "WaitDial"
        '
        'HTMLDataReportViewer
        '
        Me.Name = "HTMLDataReportViewer"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents WaitDial As MIROVAN.EnhControls.ProgressIndicator
    Friend ReportBuilder1 As HTMLDataReportBuilder
    Friend DataConnect1 As DataFileConnect

End Class
