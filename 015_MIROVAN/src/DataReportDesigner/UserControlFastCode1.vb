Namespace DataReportDesigner
''' <summary>
''' Grid of the build log entries shown on ReportBuildLogDetailsForm. GridDataDetails fills the
''' control and shows whatever DataSource it is given (the log form's BindingSourceReportInfo).
''' </summary>
Public Class UserControlFastCode1
    Inherits System.Windows.Forms.UserControl

    Public WithEvents GridDataDetails As System.Windows.Forms.DataGridView

    Public Sub New()
        MyBase.New()
        Me.GridDataDetails = New System.Windows.Forms.DataGridView()
        Me.GridDataDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GridDataDetails.Name = "GridDataDetails"
        Me.Controls.Add(Me.GridDataDetails)
    End Sub

End Class
End Namespace
