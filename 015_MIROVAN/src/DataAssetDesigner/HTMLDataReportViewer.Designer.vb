Namespace DataAssetDesigner
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    <Global.System.Drawing.ToolboxBitmapAttribute(GetType(HTMLDataReportViewer), "LoansReport.ToolboxBitmap")> _
    Partial Class HTMLDataReportViewer
        Inherits HTMLReportBase

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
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

        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
        End Sub

        Friend WithEvents WaitDial As MIROVAN.EnhControls.ProgressIndicator
    End Class
End Namespace
