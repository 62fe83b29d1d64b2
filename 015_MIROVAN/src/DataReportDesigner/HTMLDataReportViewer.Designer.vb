Imports System.ComponentModel
Imports System.Windows.Forms

Namespace DataReportDesigner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class HTMLDataReportViewer
    Inherits DataAssetDesigner.HTMLReportBase

    ''UserControl overrides dispose to clean up the component list.
    <DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.WaitDial = New MIROVAN.EnhControls.ProgressIndicator()
        Me.SuspendLayout()
        '
        'WaitDial
        '
        Me.WaitDial.Name = "WaitDial"
        Me.WaitDial.Visible = False
        '
        'HTMLDataReportViewer
        '
        Me.Controls.Add(Me.WaitDial)
        Me.Name = "HTMLDataReportViewer"
        Me.ResumeLayout(False)
    End Sub

    Friend WithEvents WaitDial As MIROVAN.EnhControls.ProgressIndicator
End Class
End Namespace
