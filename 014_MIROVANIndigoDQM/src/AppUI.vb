Imports MIROVAN.DataReportEngine
Imports MIROVAN.DataAssetDesigner
Imports MIROVAN.ContentEditor
Imports MIROVAN.DataEncryptTool
Imports MIROVAN.ContentConvertor
Imports MIROVAN.DataConnect.Core

''' <summary>
''' The AppUI class providers members to manage & access the app's documents, views and forms.
''' </summary>
''' <remarks></remarks>
Public Class AppUI
  Inherits DataAssetDesigner.AppUI

  ''' <summary>
  ''' One shared instance serves the whole process. It stays Nothing until it is assigned, so
  ''' readers must check for Nothing first.
  ''' </summary>
  Public Shared Property ReportingDataView As frmDataAdmin

  ''' <summary>
  ''' The tool windows, each kept while it is open and made anew once it has been closed.
  ''' </summary>
  Public Shared WithEvents SystemStatus As frmSystemStatus
  Public Shared WithEvents DataManagementTools As frmDataManagementTools
  Public Shared WithEvents SearchDataQueries As frmSearchDataQueries
  Public Shared WithEvents RSSFeeds As frmFeedMain
  Public Shared WithEvents DataMappingDesigner As frmDataMapping

  ''' <summary>
  ''' The program's settings, read from their file on first use.
  ''' </summary>
  Private Shared mSettings As Configuration.Settings
  Public Shared ReadOnly Property Settings As Configuration.Settings
    Get
      If mSettings Is Nothing Then
        mSettings = New Configuration.Settings
        mSettings.LoadAll()
      End If
      Return mSettings
    End Get
  End Property

  ''' <summary>
  ''' The pages of the Settings &amp; Options window, one tab each. A page is a UserControl with
  ''' LoadSettings (and SaveSettings where it keeps its own values); an OptionsBase page is given
  ''' the program's settings first.
  ''' </summary>
  Public Shared ReadOnly OptionPages As New List(Of Type) From {GetType(OptionsExecution), GetType(OptionsResults), GetType(OptionsPDF), GetType(OptionsEncryption), GetType(OptionsDataStore), GetType(OptionsDefaults)}

  ''' <summary>
  ''' Runs once, before the first use of any shared member of this class.
  ''' </summary>
  Shared Sub New()

  End Sub

#Region " App View Helpers "

  ''' <summary>
  ''' Shows the Key Metrics Designer Manager
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowReportDesigner()
    MIROVAN.DataReportDesigner.AppUI.ShowReportDesigner()
  End Sub


  ''' <summary>
  ''' Shows/Activates the rich text editor
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowRTFEditor(Optional ByVal LoadFile As String = "", Optional ByVal OpenFile As String = "")
    ' The editor window both programs open is kept in the content editor library.
    EditorWindows.ShowRTFEditor(LoadFile, OpenFile)
  End Sub


  ''' <summary>
  ''' Shows/Activates the html editor
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowHTMLEditor()
    EditorWindows.ShowHTMLEditor()
  End Sub

  ''' <summary>
  ''' Shows the encyrption tool
  ''' </summary>
  ''' <param name="txtEncrypt">Predifined text to encrypt </param>
  ''' <param name="frmOwner">Owner form for the encyrption tool</param>
  ''' <remarks></remarks>
  Public Shared Sub ShowEncryptionTool(Optional ByVal txtEncrypt As String = "", Optional ByVal frmOwner As Form = Nothing)
    Dim encrypter As New EncrypterForm
    encrypter.DataContent = txtEncrypt
    encrypter.Show(frmOwner)
  End Sub


  ''' <summary>
  ''' Shows the decyrption tool
  ''' </summary>
  ''' <param name="frmOwner">Owner form for the decryption tool</param>
  ''' <remarks></remarks>
  Public Shared Sub ShowDecryptionTool(Optional ByVal frmOwner As Form = Nothing)
    Dim decrypter As New DecrypterForm
    decrypter.Show(frmOwner)
  End Sub

  ''' <summary>
  ''' Shows the file decryption tool
  ''' </summary>
  ''' <param name="frmOwner">Owner form for the decryption tool</param>
  ''' <remarks></remarks>
  Public Shared Sub ShowFileEncryptionTool(Optional ByVal frmOwner As Form = Nothing)
    ' Encrypts a file on disk (the encryption tool's Encrypt File command).
    MIROVAN.UtilityLibrary.UI.ShowFileEncrypt(frmOwner)
  End Sub

  ''' <summary>
  ''' Shows the encrypt settings dialog
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowEncryptionSettings()
    ' The data encryption scheme's properties (password source and location, kept for the whole
    ' process) in the encryption properties dialog.
    Dim scheme As New MIROVAN.UtilityLibrary.DataEncryption
    scheme.Password = MIROVAN.UtilityLibrary.DataEncryption.DataEncryptionPassword
    If MIROVAN.UtilityLibrary.UI.ShowEncryptionProperties(scheme) Then
      MIROVAN.UtilityLibrary.DataEncryption.DataEncryptionPassword = scheme.Password
    End If
  End Sub

  ''' <summary>
  ''' Shows the app status window
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowSystemStatus()
    If SystemStatus Is Nothing OrElse SystemStatus.IsDisposed Then
      SystemStatus = New frmSystemStatus
      SystemStatus.AppEvents = New AppEvents
    End If
    SystemStatus.Show()
    SystemStatus.BringToFront()
  End Sub

  ''' <summary>
  ''' Shows the Data Administration manager
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowDataAdmin()
    ShowDataView(False)
  End Sub

  ''' <summary>
  ''' Shows the Data Management manager
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowDataManagementTools()
    If DataManagementTools Is Nothing OrElse DataManagementTools.IsDisposed Then
      DataManagementTools = New frmDataManagementTools
      DataManagementTools.AppEvents = New AppEvents
    End If
    DataManagementTools.Show()
    DataManagementTools.BringToFront()
  End Sub

  ''' <summary>
  ''' Shows the Reporting View
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowReportingView()
    ShowDataView(True)
  End Sub

  ''' <summary>
  ''' Shows the one data view of the process (the main window), in reporting mode or not.
  ''' </summary>
  Private Shared Sub ShowDataView(ByVal reporting As Boolean)
    If ReportingDataView Is Nothing OrElse ReportingDataView.IsDisposed Then
      ReportingDataView = New frmDataAdmin
      AppData.DataAssetStore.EnableScheduling(Settings.EnableScheduling)
      RemoveHandler AppData.DataAssetStore.ScheduleExecuteComplete, AddressOf DataAssetStore_ScheduleExecuteComplete
      AddHandler AppData.DataAssetStore.ScheduleExecuteComplete, AddressOf DataAssetStore_ScheduleExecuteComplete
    End If
    ReportingDataView.ReportingView = reporting
    ReportingDataView.Settings = Settings
    ReportingDataView.Show()
    ReportingDataView.ApplyLayout()
    ReportingDataView.BringToFront()
  End Sub

  ''' <summary>
  ''' Shows the Schedule Manager
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowExecutionSchedules()
    ' The store's schedules and its plans' schedules (those the store runs), each with whether it is due now.
    Dim lines As New List(Of String)
    Dim describe = Function(schedule As MIROVAN.DataAssetEngine.DataScheduleBase) If(schedule Is Nothing OrElse Not schedule.Enabled, "disabled", If(schedule.IsScheduleDue(), "due", "not due"))
    If AppData.DataAssetStore.DataSchedules IsNot Nothing Then
      For Each item As MIROVAN.DataAssetEngine.DataSchedule In AppData.DataAssetStore.DataSchedules
        lines.Add(item.Name & ": " & describe(item.Schedule))
      Next
    End If
    If AppData.DataAssetStore.DataExecutionPlans IsNot Nothing Then
      For Each plan As MIROVAN.DataAssetEngine.DataExecutionPlan In AppData.DataAssetStore.DataExecutionPlans
        lines.Add(plan.PlanName & ": " & describe(plan.DataSchedule))
      Next
    End If
    If lines.Count = 0 Then lines.Add("The data store has no execution schedules.")
    MessageBox.Show(ReportingDataView, String.Join(Environment.NewLine, lines), "Execution Schedules", MessageBoxButtons.OK, MessageBoxIcon.Information)
  End Sub

  ''' <summary>
  ''' Shows the Settings &amp; Options window: a tab for each option page; OK saves each page into
  ''' the settings and the settings to their file. It opens on the given page (the first by default).
  ''' </summary>
  Public Shared Sub ShowSettingsAndOptions(Optional ByVal frmOwner As Form = Nothing, Optional ByVal StartPage As Type = Nothing)
    Using host As New Form With {.Text = "Settings & Options", .Size = New Size(640, 600), .StartPosition = FormStartPosition.CenterParent}
      Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
      Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
      Dim cancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
      Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
      buttons.Controls.AddRange(New Control() {cancel, ok})
      host.Controls.Add(tabs)
      host.Controls.Add(buttons)
      host.AcceptButton = ok
      host.CancelButton = cancel
      Dim pages As New List(Of Object)
      For Each pageType As Type In OptionPages
        Dim page As Object = Activator.CreateInstance(pageType)
        If TypeOf page Is OptionsBase Then DirectCast(page, OptionsBase).Settings = Settings
        page.LoadSettings()
        Dim tab As New TabPage(pageType.Name.Replace("Options", "")) With {.AutoScroll = True}
        DirectCast(page, Control).Dock = DockStyle.Fill
        tab.Controls.Add(DirectCast(page, Control))
        tabs.TabPages.Add(tab)
        If pageType Is StartPage Then tabs.SelectedTab = tab
        pages.Add(page)
      Next
      If host.ShowDialog(frmOwner) <> DialogResult.OK Then Return
      For Each page As Object In pages
        If page.GetType().GetMethod("SaveSettings") IsNot Nothing Then page.SaveSettings()
      Next
      Settings.SaveAll()
    End Using
    ApplySettings()
  End Sub

  ''' <summary>
  ''' The settings take effect: scheduling of the store's plans, and the main window's results pages.
  ''' </summary>
  Public Shared Sub ApplySettings()
    AppData.DataAssetStore.EnableScheduling(Settings.EnableScheduling)
    If ReportingDataView IsNot Nothing AndAlso Not ReportingDataView.IsDisposed Then ReportingDataView.ApplyLayout()
  End Sub

  ''' <summary>
  ''' After the store has run scheduled plans, the main window shows the store's items anew where
  ''' the settings say views follow their data (Schedule Update Views).
  ''' </summary>
  Private Shared Sub DataAssetStore_ScheduleExecuteComplete(ByVal sender As Object, ByVal e As MIROVAN.DataAssetEngine.ScheduleExecuteCompleteEventArguments)
    If Not Settings.ScheduleUpdateViews OrElse ReportingDataView Is Nothing OrElse ReportingDataView.IsDisposed OrElse Not ReportingDataView.IsHandleCreated Then Return
    ReportingDataView.BeginInvoke(New MethodInvoker(Sub() ReportingDataView.RefreshData()))
  End Sub

  ''' <summary>
  ''' Shows the SearchTerm Manager
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowSearchDataQueries()
    If SearchDataQueries Is Nothing OrElse SearchDataQueries.IsDisposed Then
      SearchDataQueries = New frmSearchDataQueries
    End If
    SearchDataQueries.Show()
    SearchDataQueries.BringToFront()
  End Sub

  ''' <summary>
  ''' Shows the RSSFeed Server
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowRSSFeeds()
    If RSSFeeds Is Nothing OrElse RSSFeeds.IsDisposed Then
      RSSFeeds = New frmFeedMain
      RSSFeeds.AppEvents = New AppEvents
    End If
    RSSFeeds.Show()
    RSSFeeds.BringToFront()
  End Sub

  ''' <summary>
  ''' Shows the data mapping designer
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Sub ShowDataMappingDesigner(Optional ByVal objname As String = "")
    If DataMappingDesigner Is Nothing OrElse DataMappingDesigner.IsDisposed Then
      DataMappingDesigner = New frmDataMapping
    End If
    If objname <> "" Then DataMappingDesigner.OpenMRUFile(objname)
    DataMappingDesigner.Show()
    DataMappingDesigner.BringToFront()
  End Sub

#End Region


#Region " App AddIns "


#End Region


End Class
