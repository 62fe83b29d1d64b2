Imports MIROVAN.DataReportEngine

Namespace DataReportDesigner
''' <summary>
''' Shared entry points that open the designer's windows. Most keep one instance in a shared field
''' and reuse it until that form is disposed.
''' </summary>
Public Class AppUI
    Inherits DataAssetDesigner.AppUI

    Public Const AddIn_ReportLicensing As String = "MIROVAN.ReportLicensing.dll"

    Public Shared WithEvents ReportPublishManagement As ReportPublishManagementForm
    Public Shared WithEvents ReportEntitlementManagement As ReportEntitlementManagementForm
    Public Shared WithEvents ReportTemplateManagement As ReportTemplateManagementForm
    Public Shared WithEvents ReportTemplateSelection As ReportTemplateSelectionForm
    Public Shared WithEvents ReportFragmentManagement As ReportFragmentLibraryForm
    Public Shared WithEvents ReportFragmentSelection As ReportFragmentSelectionForm
    Public Shared WithEvents ReportManagementTools As ReportManagementTools
    Public Shared WithEvents ReportDesigner As ReportDesignerForm

    Public Shared WithEvents ReportLicenseForm As ReportPropertiesForm
    Public Shared WithEvents ReportRecentFiles As UtilityLibrary.RecentFilesForm

    Public Shared WithEvents ReportLicenseAddIn As Object

    Public Shared Property Settings As Configuration.Settings

    ''' <summary>
    ''' Runs once, before any shared member of this class is first used, so Settings is set before
    ''' any caller can read it.
    ''' </summary>
    Shared Sub New()
        '' Initialize application settings
        Settings = New Configuration.Settings

    End Sub

#Region " Form Initializers "
    Public Shared Sub ShowTools()

        ' A closed form stays referenced but is disposed and cannot be shown again, so a new one
        ' is created.
        If ReportManagementTools Is Nothing OrElse ReportManagementTools.IsDisposed Then
            ReportManagementTools = New ReportManagementTools
        End If
        ReportManagementTools.Show()
        ReportManagementTools.BringToFront()

    End Sub

    Public Shared Sub ShowReportDesigner(Optional designXml As String = "")

        If ReportDesigner Is Nothing OrElse ReportDesigner.IsDisposed Then
            ReportDesigner = New ReportDesignerForm
            ReportDesigner.Show()
        End If
        If ReportManagementTools IsNot Nothing Then
            ReportManagementTools.DisplayTools(ApplicationTools)

        End If
        ' Show on a disposed form throws ObjectDisposedException, so stop if the designer has been
        ' disposed since it was created above.
        If ReportDesigner.IsDisposed Then
            Exit Sub
        End If
        ReportDesigner.Show()
        ReportDesigner.BringToFront()
        ' Runs on every call, so a reused designer also gets NewFile with the given designXml.
        ReportDesigner.NewFile(designXml)

    End Sub

    Public Shared Sub ShowEncryptionTool(Optional reportName As String = "", Optional reportData As Reporting = Nothing)
        Dim dataContext = Report.GetDataSourceContext(reportName, reportData)

        ' Each call opens a new, independent window; unlike the managers, no instance is kept or
        ' reused.
        Dim viewer As New DataEncryptTool.EncrypterForm
        viewer.StartPosition = FormStartPosition.CenterScreen
        viewer.Show()
        viewer.BringToFront()

    End Sub

    Public Shared Sub ShowDecryptionTool(Optional reportData As Reporting = Nothing)
        Dim viewer As New DataEncryptTool.DecrypterForm
        viewer.StartPosition = FormStartPosition.CenterScreen
        viewer.Show()
        viewer.BringToFront()

    End Sub

    Public Shared Sub ShowFileEncryptionTool(Optional parentForm As Form = Nothing)
        Dim viewer As New FileEncryptionTool

        ' With parentForm left as Nothing the tool is shown without an owner.
        viewer.Show(parentForm)
    End Sub

    Public Shared Sub ShowEncryptionSettings()
        Dim viewer As New MIROVAN.DataReportDesigner.SQLEncryptionSettings
        viewer.StartPosition = FormStartPosition.CenterScreen
        viewer.Show()
        viewer.BringToFront()

    End Sub

    Public Shared Sub ShowChartDesigner(Optional designXml As String = "")
        Dim viewer As New ReportChartDesignForm
        viewer.StartPosition = FormStartPosition.CenterScreen

        viewer.Show()
        viewer.BringToFront()
        viewer.NewFile(designXml)
        ' AcceptButton is set after Show and NewFile; from then on Enter triggers btnOK.
        viewer.AcceptButton = viewer.btnOK

    End Sub

    ''' <summary>
    ''' When the form already exists, parentForm is ignored and the form is only brought to the
    ''' front.
    ''' </summary>
    Public Shared Sub ShowReportPublishManagement(Optional parentForm As Form = Nothing)
        If ReportPublishManagement Is Nothing OrElse ReportPublishManagement.IsDisposed Then
            ReportPublishManagement = New ReportPublishManagementForm
            ReportPublishManagement.Show(parentForm)
        Else
            ReportPublishManagement.BringToFront()
        End If

    End Sub

    Public Shared Sub ShowReportTemplateManagement(Optional parentForm As Form = Nothing)
        If ReportTemplateManagement Is Nothing OrElse ReportTemplateManagement.IsDisposed Then
            ReportTemplateManagement = New ReportTemplateManagementForm
            ReportTemplateManagement.Show(parentForm)
        Else
            ReportTemplateManagement.BringToFront()
        End If
    End Sub

    ''' <summary>
    ''' parentForm and targetControl are used only when the form is created; a reused form keeps its
    ''' original target.
    ''' </summary>
    Public Shared Sub ShowReportTemplateSelection(Optional parentForm As Form = Nothing, Optional targetControl As ReportDesignerForm = Nothing)
        If ReportTemplateSelection Is Nothing OrElse ReportTemplateSelection.IsDisposed Then
            ReportTemplateSelection = New ReportTemplateSelectionForm(parentForm, targetControl)
            ReportTemplateSelection.Show(parentForm)
        Else
            ReportTemplateSelection.BringToFront()
        End If
    End Sub

    Public Shared Sub ShowReportFragmentLibrary(Optional parentForm As Form = Nothing)
        If ReportFragmentManagement Is Nothing OrElse ReportFragmentManagement.IsDisposed Then
            ReportFragmentManagement = New ReportFragmentLibraryForm
            ReportFragmentManagement.Show(parentForm)
        Else
            ReportFragmentManagement.BringToFront()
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

    Public Shared Sub ShowReportLicenseFile(Optional parentForm As Form = Nothing)
        If ReportLicenseForm Is Nothing OrElse ReportLicenseForm.IsDisposed Then
            ReportLicenseForm = New ReportPropertiesForm
            ReportLicenseForm.Show(parentForm)
        Else
            ReportLicenseForm.BringToFront()
        End If

    End Sub

    Private Shared Sub ShowLicenseRequest()
        Try
            ' The type is qualified with the add-in file name minus its extension
            ' ("ReportLicensing.ReportLicensing, MIROVAN.ReportLicensing"). GetType is told to
            ' throw, so a missing add-in lands in the Catch.
            Const assemblyClass As String = "ReportLicensing.ReportLicensing"
            Const assemblyMethod As String = "Display"

            ' Create instance of addin for display form
            Dim assemblyType As Type = Type.GetType(assemblyClass & ", " & IO.Path.GetFileNameWithoutExtension(AddIn_ReportLicensing), True)
            ' Held in a shared field so the add-in instance outlives this call.
            ReportLicenseAddIn = Activator.CreateInstance(assemblyType)

            ' Invoke the display form method of addin
            assemblyType.InvokeMember(assemblyMethod,
                         System.Reflection.BindingFlags.InvokeMethod,
                         Nothing, ReportLicenseAddIn, Nothing)
        Catch
            ' A failure to load, create or invoke the add-in shows this same message, and the
            ' exception details are dropped.
            MsgBox("Unable to load the License Request Form!", MsgBoxStyle.Critical)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Always returns True.
    ''' </summary>
    Public Shared Function CheckLicenseAddIn() As Boolean

        Return True

    End Function
#Region " Form Handlers "
    Public Shared Sub CheckAutoSaveRecover()
        ' check recover 
        CheckDesktopRecovery()


        Dim filePathRecover As String = IO.Path.Combine(DtsDesktop.ApplicationDataPath, DesktopController.AutoSaveRecoverTag)

        ' AutoSaveAbort acts as a one-shot latch: the first call sets it, and later calls return
        ' before prompting.
        If DesktopController.AutoSaveAbort Then Exit Sub
        DesktopController.AutoSaveAbort = True

        Dim result As DialogResult = MessageBox.Show("The application encountered an unexpected problem and must close." & Environment.NewLine &
                                                     "Whenever possible the application will auto-save all open files." & Environment.NewLine &
                                                     "Would you like to recover now?",
                                                     "Asset Recovery Manager",
                                                     MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)


        ' The recovery selector opens only on Yes.
        If result = DialogResult.Yes Then
            DesktopController.DisplayRecoverySelector()
        End If

    End Sub

    Public Shared Sub ShowRecentReportFiles(Optional parentForm As Form = Nothing)
        If ReportRecentFiles Is Nothing OrElse ReportRecentFiles.IsDisposed Then
            ReportRecentFiles = New UtilityLibrary.RecentFilesForm
            ReportRecentFiles.Show(parentForm)
        Else
            ReportRecentFiles.BringToFront()
        End If
    End Sub
#End Region

#Region " DTS Designer Launch Methods "
    Public Shared Sub ShowDataTableDesigner(Optional designXml As String = "")
        DtsDesktop.ShowDataTableDesigner(designXml)

    End Sub

    Public Shared Sub ShowDataSourceDesigner(Optional designXml As String = "")
        DtsDesktop.ShowDataSourceDesigner(designXml)

    End Sub
#End Region
    Public Shared Sub ShowRSSFeeds()
        ' A Static local keeps the feed window across calls. It opens as an MDI child of
        ' ApplicationShell.
        Static FeedMain As frmFeedMain
        If FeedMain Is Nothing OrElse FeedMain.IsDisposed Then
            ' The feeds section is read only when a new window is created.
            Dim feeds = MIROVAN.DataReportEngine.RSSFeedsSection.GetSection
            FeedMain = New frmFeedMain(feeds)
            FeedMain.MdiParent = AppUI.ApplicationShell
            FeedMain.Show()
        Else
            FeedMain.BringToFront()
        End If


    End Sub

    Public Shared Sub ShowReportManager()
        Static ReportManager As ReportManagementTools
        If ReportManager Is Nothing OrElse ReportManager.IsDisposed Then
            ReportManager = New MIROVAN.DataReportDesigner.ReportManagementTools
            ReportManager.MdiParent = AppUI.ApplicationShell
            ReportManager.Show()
        Else
            ReportManager.BringToFront()
        End If
    End Sub


End Class
End Namespace
