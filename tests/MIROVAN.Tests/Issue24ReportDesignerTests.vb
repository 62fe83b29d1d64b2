Imports System.IO
Imports System.Windows.Forms
Imports MIROVAN.DataReportDesigner

Public Class Issue24ReportDesignerTests
    Inherits LicensedTest

    ''' <summary>
    ''' Opens the designer as the tray's Rule Builder item does (FormHandler.OpenReportDesigner
    ''' through AppUI.ShowReportDesigner).
    ''' </summary>
    Private Shared Function OpenDesigner() As ReportDesignerForm
        ' A manager closed by an earlier test is no open manager.
        If AppUI.ReportManagementTools IsNot Nothing AndAlso AppUI.ReportManagementTools.IsDisposed Then AppUI.ReportManagementTools = Nothing
        AppUI.ShowReportDesigner()
        Return AppUI.ReportDesigner
    End Function

    Private Shared Sub CloseDesigner()
        If AppUI.ReportDesigner IsNot Nothing AndAlso Not AppUI.ReportDesigner.IsDisposed Then
            AppUI.ReportDesigner.Close()
            AppUI.ReportDesigner.Dispose()
        End If
    End Sub

    <Fact>
    Public Sub Designer_OpensLaidOutWithMenusTreeGridsAndTabs()
        Dim designer = OpenDesigner()
        Try
            Assert.True(designer.Visible)
            Assert.Same(designer.MainMenu1, designer.MainMenuStrip)
            Assert.Contains(designer.mnuFile, designer.MainMenu1.Items.Cast(Of ToolStripItem))
            Assert.True(designer.trvReport.Visible)
            Assert.True(designer.ItemProperties.Visible)
            Assert.True(designer.DataSourceProperties.Visible)
            Assert.Equal(3, designer.tabReportView.TabPages.Count)
            Assert.True(designer.Width > 300 AndAlso designer.Height > 300)
        Finally
            CloseDesigner()
        End Try
    End Sub

End Class
