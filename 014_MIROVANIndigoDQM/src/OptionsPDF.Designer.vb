<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class OptionsPDF
    Inherits MIROVAN.IndigoDQM.OptionsBase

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.PDFProperties = New EnhPropertyGrid.EnhPropertyGrid
        Me.SuspendLayout()
        '
        'PDFProperties
        '
        Me.PDFProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PDFProperties.Name = "PDFProperties"
        '
        'OptionsPDF
        '
        Me.Controls.Add(Me.PDFProperties)
        Me.DoubleBuffered = True
        Me.Name = "OptionsPDF"
        Me.Size = New System.Drawing.Size(856, 532)
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents PDFProperties As EnhPropertyGrid.EnhPropertyGrid
End Class
