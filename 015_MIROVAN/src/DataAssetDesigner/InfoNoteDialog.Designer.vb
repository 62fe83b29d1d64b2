Namespace DataAssetDesigner
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class InfoNoteDialog
        Inherits System.Windows.Forms.Form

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

        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        Friend WithEvents TitleBar1 As MIROVAN.EnhControls.TitleBar
        Public WithEvents InfoText As System.Windows.Forms.TextBox
        Friend WithEvents btnCancel As System.Windows.Forms.Button
    End Class
End Namespace
