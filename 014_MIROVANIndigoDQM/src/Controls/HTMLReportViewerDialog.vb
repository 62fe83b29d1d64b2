Namespace Global.MIROVAN.DataAssetDesigner

    ''' <summary>
    ''' The HTML preview of report records (a log's records, an RSS feed's items): a dialog that
    ''' builds the HTML report of the first table of the DataSet it is given in the data asset
    ''' designer's HTML report viewer.
    ''' </summary>
    Public Class HTMLReportViewerDialog
        Inherits System.Windows.Forms.Form

        Private ReadOnly ReportViewer As HTMLDataReportViewer

        Public Sub New()
            Me.Text = "HTML Report Viewer"
            Me.ClientSize = New System.Drawing.Size(800, 600)
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            ReportViewer = New HTMLDataReportViewer
            ReportViewer.Dock = System.Windows.Forms.DockStyle.Fill
            Me.Controls.Add(ReportViewer)
        End Sub

        Public Property DataSet As System.Data.DataSet

        Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
            MyBase.OnLoad(e)
            If Me.DataSet IsNot Nothing AndAlso Me.DataSet.Tables.Count > 0 Then
                ReportViewer.BuildReport(Me.DataSet.Tables(0))
            End If
        End Sub

    End Class

End Namespace
