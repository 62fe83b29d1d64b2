Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM

''' <summary>
''' IndigoDQM's reports, folders, options, schedules and reporting view, opened from the main
''' window's menus as a user opens them.
''' </summary>
Public Class Issue29PlansOptionsTests
    Inherits LicensedTest
    Implements IDisposable

    Private ReadOnly Main As frmDataAdmin

    Public Sub New()
        AppUI.ShowDataAdmin()
        Main = AppUI.ReportingDataView
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If form IsNot Main Then form.Close()
        Next
        Main.Close()
    End Sub

    Private Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim prop As PropertyInfo = owner.GetType().GetProperty(name, flags)
        If prop IsNot Nothing Then Return DirectCast(prop.GetValue(owner), T)
        Return DirectCast(owner.GetType().GetField(name, flags).GetValue(owner), T)
    End Function

    Private Sub Click(ByVal name As String)
        Member(Of ToolStripItem)(Main, name).PerformClick()
    End Sub

    ''' <summary>
    ''' Acts on the next window of type T once it is shown (a modal dialog), as a user does.
    ''' </summary>
    Private Sub OnNextForm(Of T As Form)(ByVal act As Action(Of T))
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim form As T = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(f) f.Visible)
                If form Is Nothing Then Return
                timer.Stop()
                act(form)
            End Sub
        timer.Start()
    End Sub

    Private Shared Sub PressMessageBoxOK()
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick,
            Sub()
                Dim box As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.GetType().Name.Contains("MessageBox"))
                If box Is Nothing Then Return
                timer.Stop()
                box.Controls.OfType(Of Button)().First().PerformClick()
            End Sub
        timer.Start()
    End Sub

    <Fact>
    Public Sub NewDataReportMakesAReportThatTheStoreKeepsAndEditChangesIt()
        Dim store = AppData.DataAssetStore
        Dim name As String = "sales " & Guid.NewGuid().ToString("N")
        Dim nameless As Boolean = False
        OnNextForm(Of frmDataReport)(
            Sub(dialog)
                ' First OK without a name: the dialog warns and stays open.
                PressMessageBoxOK()
                dialog.cmdOK.PerformClick()
                nameless = dialog.Visible
                dialog.txtName.Text = name
                dialog.txtDescription.Text = "monthly sales"
                dialog.txtReference.Text = "R-2"
                Member(Of RadioButton)(dialog, "optReportXSLT").Checked = True
                Member(Of RadioButton)(dialog, "optSharedReport").Checked = True
                dialog.txtReportFile.Text = "/tmp/sales.xslt"
                dialog.cmdOK.PerformClick()
            End Sub)
        Click("FileNewDataReportMenu")
        Assert.True(nameless)

        Dim report = store.DataReports.Single(Function(r) r.ReportName = name)
        Try
            Assert.Equal("monthly sales", report.Description)
            Assert.Equal(MIROVAN.DataAssetEngine.DataReport.ReportTypes.Report_XSLT, report.ReportType)
            Assert.Equal(MIROVAN.DataAssetEngine.DataStore.ResourceSources.Shared_File, report.ReportSource)
            Assert.Equal("/tmp/sales.xslt", report.ReportFile)
            Dim reloaded As New MIROVAN.DataAssetEngine.DataStoreScheduling
            reloaded.Load()
            Assert.Equal("R-2", reloaded.DataReports.Single(Function(r) r.ReportName = name).Reference)
            Assert.Contains(Member(Of TreeView)(Main, "DataReportsTreeView").Nodes(0).Nodes.Cast(Of TreeNode)(), Function(n) n.Tag Is report)

            ' Edit on the chosen report shows its details and keeps the change.
            Member(Of PropertyGrid)(Main, "DataSourcePropertyGrid").SelectedObject = report
            Dim shownName As String = Nothing
            OnNextForm(Of frmDataReport)(
                Sub(dialog)
                    shownName = dialog.txtName.Text
                    dialog.txtDescription.Text = "weekly sales"
                    dialog.cmdOK.PerformClick()
                End Sub)
            Click("FileEditMenu")
            Assert.Equal(name, shownName)
            Assert.Equal("weekly sales", report.Description)
        Finally
            store.DeleteDataReport(name)
        End Try
    End Sub

End Class
