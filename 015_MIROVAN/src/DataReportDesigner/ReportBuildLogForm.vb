Imports MIROVAN.DataReportEngine
Imports MIROVAN.EnhControls
Imports MIROVAN.UtilityLibrary
Namespace DataReportDesigner
''' <summary>
''' Lists the build log of Report. btnOpen returns OK and btnClose returns Cancel, so a caller reads
''' DialogResult to tell Goto from close.
''' </summary>
Public Class ReportBuildLogForm
    ''' <summary>
    ''' Log View Filters
    ''' </summary>
    Public Enum LogFilters
        ''' <summary>
        ''' First member, so LogFilter is All until it is set.
        ''' </summary>
        All
        Success
        ''' <summary>
        ''' Bracketed because Error is a Visual Basic keyword.
        ''' </summary>
        [Error]
        Warning
    End Enum

    ''' <summary>
    ''' Log entries edited by ReportBuildLogDetailsForm (rptInfoForm); Tables(0) columns are GUID,
    ''' Name, Number, Details, DateStamp and Status, walked through BindingSourceReportInfo.
    ''' </summary>
    Friend ReportDataSet As DataSet = NewReportDataSet()
    Friend WithEvents BindingSourceReportInfo As New BindingSource(ReportDataSet, "ReportInfo")
    Friend rptInfoForm As ReportBuildLogDetailsForm

    Private Shared Function NewReportDataSet() As DataSet
        Dim ds As New DataSet("ReportBuildLog")
        Dim tbl As DataTable = ds.Tables.Add("ReportInfo")
        For Each col As String In New String() {"GUID", "Name", "Number", "Details", "DateStamp", "Status"}
            tbl.Columns.Add(col, GetType(String))
        Next
        Return ds
    End Function

    Private _Report As Report
    ''' <summary>
    ''' Report object
    ''' </summary>
    Public Property Report() As Report
        Get
            Return _Report
        End Get
        Set(ByVal value As Report)
            ' Nothing is accepted and stored as is.
            _Report = value
        End Set
    End Property

    Dim _LogFilter As LogFilters
    ''' <summary>
    ''' Log View Filters
    ''' </summary>
    Public Property LogFilter() As LogFilters
        Get
            Return _LogFilter
        End Get
        Set(ByVal value As LogFilters)
            _LogFilter = value
        End Set
    End Property

    Dim _BuildCount As Long
    ''' <summary>
    ''' Log All Count
    ''' </summary>
    Public Property BuildCount() As Long
        Get
            Return _BuildCount
        End Get
        Set(ByVal value As Long)
            ' Stored as given; nothing here checks it against the other three counts.
            _BuildCount = value
        End Set
    End Property

    Dim _SuccessCount As Long
    ''' <summary>
    ''' Log Success Count
    ''' </summary>
    Public Property SuccessCount() As Long
        Get
            Return _SuccessCount
        End Get
        Set(ByVal value As Long)
            _SuccessCount = value
        End Set
    End Property

    Dim _ErrorCount As Long
    ''' <summary>
    ''' Log Error Count
    ''' </summary>
    Public Property ErrorCount() As Long
        Get
            Return _ErrorCount
        End Get
        Set(ByVal value As Long)
            _ErrorCount = value
        End Set
    End Property

    Dim _WarningCount As Long
    ''' <summary>
    ''' Log WarningCount
    ''' </summary>
    Public Property WarningCount() As Long
        Get
            Return _WarningCount
        End Get
        Set(ByVal value As Long)
            _WarningCount = value
        End Set
    End Property

#Region "Form"
    Private Sub ReportBuildLogForm_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
    End Sub

    Private Sub ReportBuildLogForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' Runs once, before the form is first shown.
    ''' </summary>
    Private Sub ReportBuildLogForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    ''' <summary>
    ''' Cancel (and Escape, the CancelButton) closes the log, which the designer shows modeless.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

#End Region

#Region "Load Build Log"
    Sub LoadData()
        ' The report's own build log, where it has one, replaces the entries listed; an entry's
        ' number is the one its key starts with ("00004 ReportDataTable").
        If Report IsNot Nothing AndAlso Report.Log IsNot Nothing Then
            ReportDataSet.Tables(0).Rows.Clear()
            For Each entry As KeyValuePair(Of String, ReportBuildItem) In Report.Log
                Dim item As ReportBuildItem = entry.Value
                ReportDataSet.Tables(0).Rows.Add(New Object() {item.GUID, item.Name, entry.Key.Split(" "c)(0), item.Details, item.TimeStamp.ToString(), item.Status.ToString()})
            Next
        End If
        ShowLogEntries()
    End Sub

    ''' <summary>
    ''' Lists the entries of Tables(0) in their order (those the log filter shows) and counts them
    ''' by status; the details window calls it after it moves or copies an entry.
    ''' </summary>
    Friend Sub ShowLogEntries()
        If lsvBuildLog.Columns.Count = 0 Then
            For Each col As DataColumn In ReportDataSet.Tables(0).Columns
                If col.ColumnName <> "GUID" Then lsvBuildLog.Columns.Add(col.ColumnName, If(col.ColumnName = "Details", 400, 120))
            Next
        End If
        BuildCount = 0 : SuccessCount = 0 : ErrorCount = 0 : WarningCount = 0
        lsvBuildLog.BeginUpdate()
        lsvBuildLog.Items.Clear()
        For Each row As DataRow In ReportDataSet.Tables(0).Rows
            Dim status As String = If(row.IsNull("Status"), "", CStr(row("Status")))
            BuildCount += 1
            Select Case status
                Case LogFilters.Success.ToString() : SuccessCount += 1
                Case LogFilters.Error.ToString() : ErrorCount += 1
                Case LogFilters.Warning.ToString() : WarningCount += 1
            End Select
            If LogFilter <> LogFilters.All AndAlso status <> LogFilter.ToString() Then Continue For
            Dim item As New ListViewItem(If(row.IsNull("Name"), "", CStr(row("Name"))))
            For Each col As String In New String() {"Number", "Details", "DateStamp", "Status"}
                item.SubItems.Add(If(row.IsNull(col), "", CStr(row(col))))
            Next
            item.Tag = row
            lsvBuildLog.Items.Add(item)
        Next
        lsvBuildLog.EndUpdate()
        btnAll.Text = "Total " & BuildCount
        btnSuccess.Text = "Success " & SuccessCount
        btnErrors.Text = "Error " & ErrorCount
        btnWarnings.Text = "Warning " & WarningCount
    End Sub

#End Region

#Region "Toolbar and Context Menu"
#Region "Details"
    ''' <summary>
    ''' Opens the details window (ReportBuildLogDetailsForm) on the selected entry.
    ''' </summary>
    Private Sub DetailsLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DetailsToolStripMenuItem.Click, lsvBuildLog.DoubleClick
        If lsvBuildLog.SelectedItems.Count = 0 Then Exit Sub
        BindingSourceReportInfo.Position = ReportDataSet.Tables(0).Rows.IndexOf(CType(lsvBuildLog.SelectedItems(0).Tag, DataRow))
        If rptInfoForm Is Nothing OrElse rptInfoForm.IsDisposed Then rptInfoForm = New ReportBuildLogDetailsForm With {.LogForm = Me}
        rptInfoForm.Show(Me)
        rptInfoForm.BringToFront()
    End Sub

    Private Sub RefreshLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RefreshLogContextMenuItem.Click
        LoadData()
    End Sub

    ''' <summary>
    ''' Copy puts the selected entries' names on the clipboard, a line each; Export writes the list
    ''' to a CSV file.
    ''' </summary>
    Private Sub CopyLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyLogContextMenuItem.Click
        lsvBuildLog.CopyText(vbCrLf, True)
    End Sub

    Private Sub ExportLog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuExportList.Click
        lsvBuildLog.ExportCSV()
    End Sub
#End Region

#Region "Log Filters"
    ''' <summary>
    ''' Each filter button matches one LogFilters member, from btnAll for All through btnWarnings
    ''' for Warning.
    ''' </summary>
    Private Sub AllLogFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAll.Click
        LogFilter = LogFilters.All
        LoadData()
    End Sub

    Private Sub SuccessLogFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSuccess.Click
        LogFilter = LogFilters.Success
        LoadData()
    End Sub

    Private Sub ErrorLogFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnErrors.Click
        LogFilter = LogFilters.[Error]
        LoadData()
    End Sub

    Private Sub WarningLogFilter_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWarnings.Click
        LogFilter = LogFilters.Warning
        LoadData()
    End Sub

#End Region

#End Region

End Class
End Namespace
