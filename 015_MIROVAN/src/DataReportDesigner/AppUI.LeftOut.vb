' Opens the designer's secondary windows and the recovery prompt from shared methods of AppUI.
' Each selection or management window lives in a shared field and is kept to one instance: a show
' call creates and shows a new form only when none exists or the last was disposed, otherwise it
' brings the open one to the front. The recovery check runs desktop recovery, then asks at most
' once, guarded by DesktopController's AutoSaveAbort flag. The launch methods pass their design
' XML straight to DtsDesktop.
Imports MIROVAN.DataReportEngine

Namespace DataReportDesigner
Partial Public Class AppUI

    Public Shared WithEvents ReportEntitlementManagement As ReportEntitlementManagementForm
    Public Shared WithEvents ReportTemplateSelection As ReportTemplateSelectionForm
    Public Shared WithEvents ReportFragmentSelection As ReportFragmentSelectionForm



    Public Shared Sub ShowReportTemplateSelection(Optional parentForm As Form = Nothing, Optional targetControl As ReportDesignerForm = Nothing)
        ' A closed form stays in the field but is disposed, so IsDisposed is tested as well as
        ' Nothing and a fresh form replaces it.
        If ReportTemplateSelection Is Nothing OrElse ReportTemplateSelection.IsDisposed Then
            ReportTemplateSelection = New ReportTemplateSelectionForm(parentForm, targetControl)
            ReportTemplateSelection.Show(parentForm)
        Else
            ReportTemplateSelection.BringToFront()
        End If
    End Sub

    Public Shared Sub ShowReportFragmentSelection(Optional parentForm As Form = Nothing, Optional targetControl As ReportDesignerForm = Nothing)
        If ReportFragmentSelection Is Nothing OrElse ReportFragmentSelection.IsDisposed Then
            ReportFragmentSelection = New ReportFragmentSelectionForm(parentForm, targetControl)
            ReportFragmentSelection.Show(parentForm)
        Else
            ReportFragmentSelection.BringToFront()
        End If
    End Sub

    Public Shared Sub ShowReportEntitlementManagement(Optional parentForm As Form = Nothing)
        If ReportEntitlementManagement Is Nothing OrElse ReportEntitlementManagement.IsDisposed Then
            ReportEntitlementManagement = New ReportEntitlementManagementForm
            ReportEntitlementManagement.Show(parentForm)
        Else
            ReportEntitlementManagement.BringToFront()
        End If
    End Sub

    Public Shared Sub CheckAutoSaveRecover()
        ' check recover 
        CheckDesktopRecovery()


        Dim filePathRecover As String = IO.Path.Combine(DtsDesktop.ApplicationDataPath, DesktopController.AutoSaveRecoverTag)

        ' The flag is set before the message box, so any later call, even one made while the
        ' prompt is still open, returns without asking again.
        If DesktopController.AutoSaveAbort Then Exit Sub
        DesktopController.AutoSaveAbort = True

        Dim result As DialogResult = MessageBox.Show("The application encountered an unexpected problem and must close." & Environment.NewLine &
                                                     "Whenever possible the application will auto-save all open files." & Environment.NewLine &
                                                     "Would you like to recover now?",
                                                     "Asset Recovery Manager",
                                                     MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)


        If result = DialogResult.Yes Then
            DesktopController.DisplayRecoverySelector()
        End If

    End Sub

#Region " DTS Designer Launch Methods "
    ''' <summary>
    ''' An empty designXml is the default and is passed on unchanged.
    ''' </summary>
    Public Shared Sub ShowDataTableDesigner(Optional designXml As String = "")
        DtsDesktop.ShowDataTableDesigner(designXml)

    End Sub

    Public Shared Sub ShowDataSourceDesigner(Optional designXml As String = "")
        DtsDesktop.ShowDataSourceDesigner(designXml)

    End Sub
#End Region

    Public Shared Sub ShowRSSFeeds()
        ' Static keeps the feed window between calls to this method only, since no shared field
        ' refers to it. It opens as an MDI child of the application shell, not as an owned window.
        Static FeedMain As frmFeedMain
        If FeedMain Is Nothing OrElse FeedMain.IsDisposed Then
            Dim feeds = MIROVAN.DataReportEngine.RSSFeedsSection.GetSection
            FeedMain = New frmFeedMain(feeds)
            FeedMain.MdiParent = AppUI.ApplicationShell
            FeedMain.Show()
        Else
            FeedMain.BringToFront()
        End If


    End Sub

End Class
End Namespace
