Imports MIROVAN.DataReportEngine

Namespace DataReportDesigner
''' <summary>
''' Shared entry points that open the designer's windows. Most keep one instance in a shared field
''' and reuse it until that form is disposed.
''' </summary>
Partial Public Class AppUI
    Inherits DataAssetDesigner.AppUI

    Public Const AddIn_ReportLicensing As String = "MIROVAN.ReportLicensing.dll"

    Public Shared WithEvents ReportPublishManagement As ReportPublishManagementForm
    Public Shared WithEvents ReportTemplateManagement As ReportTemplateManagementForm
    Public Shared WithEvents ReportFragmentManagement As ReportFragmentLibraryForm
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
        ' A manager closed since it was opened is disposed and can't be shown or hidden.
        If ReportManagementTools IsNot Nothing AndAlso Not ReportManagementTools.IsDisposed Then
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

    ''' <summary>
    ''' The file encryption tool: encrypts a file the user picks (the data encryption tool's
    ''' Encrypt File).
    ''' </summary>
    Public Shared Sub ShowFileEncryptionTool(Optional parentForm As Form = Nothing)
        ' With parentForm left as Nothing the tool is shown without an owner.
        UtilityLibrary.UI.ShowFileEncrypt(parentForm)
    End Sub

    ''' <summary>
    ''' The encryption settings, in the encryption properties dialog.
    ''' </summary>
    Public Shared Sub ShowEncryptionSettings()
        UtilityLibrary.UI.ShowEncryptionProperties(New UtilityLibrary.DataEncryption)
    End Sub

    Public Shared Sub ShowChartDesigner(Optional designXml As String = "", Optional data As DataSet = Nothing)
        Dim viewer As New ReportChartDesignForm
        viewer.StartPosition = FormStartPosition.CenterScreen
        ' The chart is drawn from the data's first table, whose columns are the chart's fields.
        If data IsNot Nothing AndAlso data.Tables.Count > 0 Then
            viewer.DataSet = data
            viewer.DataTable = data.Tables(0)
        End If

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

    Public Shared Sub ShowReportFragmentLibrary(Optional parentForm As Form = Nothing)
        If ReportFragmentManagement Is Nothing OrElse ReportFragmentManagement.IsDisposed Then
            ReportFragmentManagement = New ReportFragmentLibraryForm
            ReportFragmentManagement.Show(parentForm)
        Else
            ReportFragmentManagement.BringToFront()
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

    Public Shared Sub ShowLicenseRequest()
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

    ''' <summary>
    ''' Opens a tool window of the data asset designer (MIROVAN.DataAssetDesigner). That library
    ''' builds on this program, so its windows are found by their names, as the licence add-in is;
    ''' each call opens a new window.
    ''' </summary>
    Public Shared Sub ShowDataAssetTool(ByVal formName As String, Optional parentForm As Form = Nothing)
        Dim toolType As Type = Type.GetType("MIROVAN.DataAssetDesigner." & formName & ", MIROVAN.DataAssetDesigner", True)
        Dim viewer As Form = CType(Activator.CreateInstance(toolType), Form)
        viewer.StartPosition = FormStartPosition.CenterScreen
        viewer.Show(parentForm)
        viewer.BringToFront()
    End Sub

#End Region

    ''' <summary>
    ''' Always returns True.
    ''' </summary>
    Public Shared Function CheckLicenseAddIn() As Boolean

        Return True

    End Function
#Region " Form Handlers "
    Public Shared Sub ShowRecentReportFiles(Optional parentForm As Form = Nothing)
        If ReportRecentFiles Is Nothing OrElse ReportRecentFiles.IsDisposed Then
            ReportRecentFiles = New UtilityLibrary.RecentFilesForm
            ' The report designer's recent files, from where the designer keeps them.
            Dim recent As New UtilityLibrary.MRUFileManager()
            recent.Initialize("Software\MIROVAN\IndigoDRD\ReportDesigner\MRU")
            recent.LoadFromRegistry()
            ' The window that opened the list opens the file picked there.
            recent.OwnerForm = parentForm
            ReportRecentFiles.MRUFile = recent
            ReportRecentFiles.Show(parentForm)
        Else
            ReportRecentFiles.BringToFront()
        End If
    End Sub
#End Region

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
