Namespace Global.MIROVAN.DataAssetDesigner

    ''' <summary>
    ''' The print preview of a log's report records (frmDataExecutionPlanLogDetails, the data
    ''' admin window): a dialog that shows the tables of the DataSet it is given.
    ''' </summary>
    Public Class ReportViewerDialog
        Inherits System.Windows.Forms.Form

        Private ReadOnly ReportGrid As System.Windows.Forms.DataGrid

        Public Sub New()
            Me.Text = "Report Viewer"
            Me.ClientSize = New System.Drawing.Size(800, 600)
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            ReportGrid = New System.Windows.Forms.DataGrid
            ReportGrid.Dock = System.Windows.Forms.DockStyle.Fill
            ReportGrid.ReadOnly = True
            Me.Controls.Add(ReportGrid)
        End Sub

        ''' <summary>
        ''' The records shown; the grid lists its tables and opens each one.
        ''' </summary>
        Public Property DataSet As System.Data.DataSet
            Get
                Return TryCast(ReportGrid.DataSource, System.Data.DataSet)
            End Get
            Set(ByVal value As System.Data.DataSet)
                ReportGrid.DataSource = value
            End Set
        End Property

    End Class

End Namespace
