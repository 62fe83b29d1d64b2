Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataAssetDesigner
Imports MIROVAN.DataReportEngine
Imports MIROVAN.UtilityLibrary

''' <summary>
''' Dialog for editing one data report definition. Its controls and layout are declared in the
''' designer half of this partial class.
''' </summary>
Public Class frmDataReport

    Private pIsNewRecord As Boolean
    Private pIsClosing As Boolean
#Region "PROPERTIES"
    Public Property ParentGUID As String
    Private pIsFolderChanged As Boolean
    Public Property FolderChanged() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Private pDataReportID As Integer
    Public Property DataReportID() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    Private pDataReportGUID As Guid
    Public Property DataReportGUID() As Guid
        Get
            Return Nothing
        End Get
        Set(ByVal value As Guid)

        End Set
    End Property

    ''' <summary>
    ''' The report being edited: LoadData reads from this field, SaveData writes into it, and the
    ''' properties page is given it. DataReport is tested with Is Nothing, so it is a reference
    ''' type. A caller that assigns a report through the DataReport property therefore sees the
    ''' saved changes on that same object.
    ''' </summary>
    Private hDataReport As DataReport
    Public Property DataReport() As DataReport
        Get
            Return hDataReport
        End Get
        Set(value As DataReport)
            ' Assigning a report refreshes every control at once through LoadData. Assigning
            ' Nothing stores Nothing but leaves the controls as they were, because LoadData
            ' returns early.
            hDataReport = value
            LoadData()
        End Set
    End Property

    Private pDataReportText As String
    Public Property DataReportText() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Private _DefaultReport As DataReport
    ''' <summary>
    ''' Stored and returned as given, with no checks or conversion.
    ''' </summary>
    Public Property DefaultReport As DataReport
        Get
            Return _DefaultReport
        End Get
        Set(value As DataReport)
            _DefaultReport = value
        End Set
    End Property

    Private _OriginalData As DataReport
    ''' <summary>
    ''' Works the same way as DefaultReport: the setter keeps the value passed in, and the getter
    ''' hands it back.
    ''' </summary>
    Public Property OriginalData As DataReport
        Get
            Return _OriginalData
        End Get
        Set(value As DataReport)
            _OriginalData = value
        End Set
    End Property

    Private fmIsCopy As Boolean
    Public Property IsCopy() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Private pIsLoaded As Boolean
    Public Property HasLoaded() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Only SaveData sets this to True, so HasSaved tells a caller whether the fields were written
    ''' into the report; the setter lets a caller reset it.
    ''' </summary>
    Private pIsSaved As Boolean
    Public Property HasSaved() As Boolean
        Get
            Return pIsSaved
        End Get
        Set(ByVal value As Boolean)
            pIsSaved = value
        End Set
    End Property

    Private pIsDirty As Boolean
    Public Property IsDirty() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
    Public Property IsNew() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property
#End Region

#Region "EVENTS"

    ''' <summary>
    ''' Bound through Handles to the WithEvents field cmdOK. Renaming that designer field breaks
    ''' this binding.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' A report needs a name; the dialog stays open until it has one.
        If txtName.Text.Trim = "" Then
            ' Trim makes a name made only of spaces count as empty. The warning uses the form's
            ' current caption as its title.
            MessageBox.Show(Me, "Enter a name for the data report.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtName.Focus()
            Return
        End If
        ' SaveData runs before DialogResult is set, so a caller that gets OK can read the updated
        ' report from the DataReport property. This holds even when no report was assigned,
        ' because SaveData creates one.
        SaveData()
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnRefreshData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdPropertiesRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmDataReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)

    End Sub

    Private Sub frmDataReport_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub frmDataReport_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub
#End Region

#Region "METHODS"

    Private Sub InitializeForm()

    End Sub

    Public Function CheckChanged() As Boolean
        Return True
    End Function
#End Region

#Region "DATA MODEL PULL METHODS"

    Public Sub LoadDefaults()


    End Sub

    Public Sub LoadData()
        ' The report's details into the dialog's fields.
        If hDataReport Is Nothing Then Return
        txtName.Text = hDataReport.ReportName
        txtDescription.Text = hDataReport.Description
        txtReference.Text = hDataReport.Reference
        txtNotes.Text = hDataReport.Notes
        chkEnabled.Checked = hDataReport.ReportEnabled
        ' ReportType maps onto three radio buttons, and DRS is checked whenever neither SQL nor
        ' XSLT matches. Example: Report_XSLT gives SQL False, XSLT True and DRS = Not (False Or
        ' True) = False, so exactly one option is checked.
        optReportSQL.Checked = hDataReport.ReportType = DataReport.ReportTypes.Report_SQL_RDL
        optReportXSLT.Checked = hDataReport.ReportType = DataReport.ReportTypes.Report_XSLT
        optReportDRS.Checked = Not (optReportSQL.Checked Or optReportXSLT.Checked)
        ' Any source other than Shared_File is shown as embedded.
        optSharedReport.Checked = hDataReport.ReportSource = DataStore.ResourceSources.Shared_File
        optEmbeddedReport.Checked = Not optSharedReport.Checked
        ' One text box serves both sources: it shows the file path for a shared report and the
        ' embedded report text otherwise. SaveData reads it back into whichever property matches
        ' the option.
        txtReportFile.Text = If(optSharedReport.Checked, hDataReport.ReportFile, hDataReport.ReportText)
        chkSaveHTMLReport.Checked = hDataReport.SaveReport
        chkSaveHTMLReportToPDF.Checked = hDataReport.SaveReportToPDF
        ' Any save option other than Data_Output_Directory checks the file option instead.
        optSaveHTMLReportDirectory.Checked = hDataReport.SaveReportOption = DataQuery.SaveResultOptions.Data_Output_Directory
        optSaveHTMLReportFile.Checked = Not optSaveHTMLReportDirectory.Checked
        txtSaveHTMLReportLocation.Text = hDataReport.SaveReportLocation
        ' VB treats Nothing as equal to "", so a name that is empty or Nothing gives "New Data
        ' Report"; a name of "Sales" gives "Data Report - Sales".
        Me.Text = If(hDataReport.ReportName = "", "New Data Report", "Data Report - " & hDataReport.ReportName)
    End Sub

    Private Sub SaveDocumentPUSH(Optional e As DataReport = Nothing)

    End Sub


    Public Sub SaveData()
        ' The dialog's fields into the report.
        If hDataReport Is Nothing Then hDataReport = New DataReport
        hDataReport.ReportName = txtName.Text.Trim
        hDataReport.Description = txtDescription.Text
        hDataReport.Reference = txtReference.Text
        hDataReport.Notes = txtNotes.Text
        hDataReport.ReportEnabled = chkEnabled.Checked
        ' Mirrors LoadData's mapping: SQL checked gives Report_SQL_RDL, XSLT checked gives
        ' Report_XSLT, and anything else saves as Report_DQM_DRS.
        hDataReport.ReportType = If(optReportSQL.Checked, DataReport.ReportTypes.Report_SQL_RDL, If(optReportXSLT.Checked, DataReport.ReportTypes.Report_XSLT, DataReport.ReportTypes.Report_DQM_DRS))
        hDataReport.ReportSource = If(optSharedReport.Checked, DataStore.ResourceSources.Shared_File, DataStore.ResourceSources.Embedded_Text)
        ' Only one of ReportFile or ReportText is written, and the other keeps its earlier value.
        ' Switching a report from shared to embedded therefore leaves the old file path on the
        ' report.
        If optSharedReport.Checked Then hDataReport.ReportFile = txtReportFile.Text Else hDataReport.ReportText = txtReportFile.Text
        hDataReport.SaveReport = chkSaveHTMLReport.Checked
        hDataReport.SaveReportToPDF = chkSaveHTMLReportToPDF.Checked
        ' When the directory option is not checked, the report saves as Data_Output_File.
        hDataReport.SaveReportOption = If(optSaveHTMLReportDirectory.Checked, DataQuery.SaveResultOptions.Data_Output_Directory, DataQuery.SaveResultOptions.Data_Output_File)
        hDataReport.SaveReportLocation = txtSaveHTMLReportLocation.Text
        ' Set last, after every field has been copied, so HasSaved is True only once the report
        ' holds all of the dialog's values.
        pIsSaved = True
    End Sub
#End Region

    Private Sub SaveReportNotes()

    End Sub

    Private Sub btnNotesPrintAsDocument_Click1()


    End Sub

    Private Sub PreviewData()

    End Sub

    Private Sub btnPrintNotes_Click(sender As Object, e As System.EventArgs)

    End Sub


    Private Sub btnDataSourceExplore_Click(sender As Object, e As System.EventArgs)

    End Sub

    Private Sub btnDataPreviewRefresh_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub LoadFile()

    End Sub

    Private Sub btnReportFile_Click(sender As Object, e As EventArgs)

    End Sub

    Private Function ValidateScripts() As Boolean
        Return True
    End Function

#Region "REPORTING OPTIONS"

    Private Sub btnNotesPlus_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub btnMiniDocPlusSM_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub btnMiniDocPlus_Click(sender As Object, e As EventArgs)


    End Sub


    Private Sub btnBasicDoc_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub btnProperties_Click(sender As Object, e As EventArgs) Handles btnProperties.Click
        ' The report's properties in the properties page, as the main window shows an item's.
        Call New frmPropertiesPage With {.SelectedObject = hDataReport}.Show(Me)
    End Sub

    Private Sub btnReportURI_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnReportText_Click(sender As Object, e As EventArgs)

    End Sub

    Private Function CheckReportFile(ByVal filePath As String, Optional ByVal showMessage As Boolean = False) As Boolean
        Return True
    End Function

    Private Sub btnHTMLReportLocation_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnHTMLReportLocationURI_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnAddFolder_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnNotes_Click(sender As Object, e As EventArgs) Handles btnNotes.Click
        txtNotes.Print()
    End Sub

    Private Sub PopulateDRSDataSources()
    End Sub

    Private Sub chkSaveHTMLReport_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ImportLibraryTestReport(ByVal e As TreeNode)

    End Sub

#End Region

#Region "MISC METHODS"
    ''' <summary>
    ''' Bound through Handles to cmdCancel, the same way the save handler is bound to cmdOK.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' Cancel never calls SaveData, so edits in the fields do not reach the report and HasSaved
        ' keeps its earlier value.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub ImportLibraryTestOriginal()
    End Sub
#End Region

#Region "MISC"
    ''' <summary>
    ''' Bound through Handles to the WithEvents field btnReadRDL, so renaming or removing that
    ''' designer field stops this handler compiling. The button's icon is looked up in ImageList1 by
    ''' the key "document-report-2.ico", which must stay registered there.
    ''' </summary>
    Private Sub btnReadRDL_Click(sender As Object, e As EventArgs) Handles btnReadRDL.Click

    End Sub
#End Region
End Class
