' Edits one report template held in ReportTemplate: LoadData copies its fields into the controls,
' change handlers raise IsDirty, and SaveData writes the controls back into that same object,
' stamping creator or modifier details. Both the OK button and the closing prompt check
' CheckChanged, which requires a non-blank name, before saving existing templates. Load runs
' LoadData only when HasLoaded is still false, so a caller may set ReportTemplate, IsNew and
' ParentGUID, or load early, before showing the form. The report definition text lives in
' ReportTemplateText until SaveData copies it into the template.
Imports MIROVAN.EnhControls
Imports MIROVAN.DrawingLibrary
Imports MIROVAN.ReportLibrary
Imports MIROVAN.Transact
Imports MIROVAN.DataEngine.Core.clsUtility
Imports MIROVAN.DataReportDesigner

Namespace DataReportDesigner
Public Class ReportTemplateForm
    Private mbStopChange As Boolean
    Private mbHasChanged As Boolean
    Private mbHasLoaded As Boolean
    Private mbHasSaved As Boolean
    Private msCurrentSQL As String
    ''' <summary>
    ''' Backing field for IsDirty; the OK button is enabled whenever it becomes true.
    ''' </summary>
    Private mbIsDirty As Boolean
    Private mbCopy As Boolean
    Private miReportTemplateID As Integer
    Private mguid As Guid
    Private mReportTemplate As ReportTemplate
    Private msFormText As String
    Private mOriginalData As ReportTemplate
    Private mDefaultData As ReportTemplate

    Public Property ParentGUID As String
    ''' <summary>
    ''' Unlike QueryChanged, neither notes handler checks HasLoaded, so a change made by LoadData
    ''' when it fills txtNotes also sets IsDirty.
    ''' </summary>
    Private Sub Notes_IsDirty(e As Object, p As EventArgs) Handles txtNotes.ModifiedChanged
        IsDirty = True
    End Sub
    Private Sub Notes_TextChanged(e As Object, p As EventArgs) Handles txtNotes.TextChanged

        IsDirty = True


    End Sub

    ''' <summary>
    ''' After OK, SaveData has already cleared IsDirty, so this prompt appears only for unsaved
    ''' edits.
    ''' </summary>
    Private Sub ReportTemplateForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If IsDirty Then
            ' For a new template, Yes saves straight away. For an existing template, Yes first
            ' calls CheckChanged, and a blank name cancels the close.
            If IsNew Then
                Select Case MessageBox.Show("Do you want to save changes to the new Report Template?", "Save Changes?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                    Case Windows.Forms.DialogResult.Yes
                        SaveData()
                        Me.DialogResult = Windows.Forms.DialogResult.Yes
                    Case Windows.Forms.DialogResult.No
                        Me.DialogResult = Windows.Forms.DialogResult.No

                    Case Else
                        ' Cancel and any other answer set e.Cancel, which keeps the form open with
                        ' its edits.
                        e.Cancel = True
                End Select
            Else
                Select Case MessageBox.Show("Do you want to save changes to the modified report template?", "Save Changes?", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
                    Case Windows.Forms.DialogResult.Yes
                        If CheckChanged() Then
                            SaveData()
                            IsDirty = False
                            Me.DialogResult = Windows.Forms.DialogResult.Yes
                        Else
                            Me.DialogResult = Windows.Forms.DialogResult.None

                            e.Cancel = True
                        End If
                    Case Windows.Forms.DialogResult.No
                        IsDirty = False
                        Me.DialogResult = Windows.Forms.DialogResult.No

                    Case Else
                        Me.DialogResult = Windows.Forms.DialogResult.None

                        e.Cancel = True
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates the name and nothing else. A name of only spaces counts as blank. It switches to
    ''' the details tab and focuses the box so the user can correct it.
    ''' </summary>
    Public Function CheckChanged() As Boolean

        ' A template is saved only with a name.
        If txtName.Text.Trim() = "" Then
            MessageBox.Show("Please enter a name for the Report Template.", "Report Template", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            tabMain.SelectedTab = tabDetails
            txtName.Focus()
            Return False
        End If
        Return True

    End Function
    ''' <summary>
    ''' These assignments copy the reference, so OriginalData and DefaultData point to the same
    ''' object that SaveData later changes in place. A value a caller set beforehand is kept.
    ''' </summary>
    Public Sub LoadDefaults()
        If OriginalData Is Nothing Then OriginalData = ReportTemplate
        If DefaultData Is Nothing Then DefaultData = ReportTemplate


    End Sub
    Public Sub LoadData()
        ' HasLoaded stays false while the controls are filled, so the HasLoaded-guarded handlers
        ' ignore these assignments.
        mbHasLoaded = False

        Me.Cursor = Cursors.WaitCursor
        ' With no template supplied, the form starts from a blank one that is enabled by default.
        If ReportTemplate Is Nothing Then ReportTemplate = New ReportTemplate() With {.ReportEnabled = True}
        LoadDefaults()
        txtName.Text = ReportTemplate.ReportName
        txtDescription.Text = ReportTemplate.Description
        txtReference.Text = ReportTemplate.Reference
        txtNotes.Text = ReportTemplate.Notes
        chkEnabled.Checked = ReportTemplate.ReportEnabled
        ' Any source other than Shared_File is shown as embedded.
        optShared.Checked = (ReportTemplate.ReportSource = MIROVAN.DataAssetEngine.DataStore.ResourceSources.Shared_File)
        optEmbedded.Checked = Not optShared.Checked
        txtFile.Text = ReportTemplate.ReportFile
        ReportTemplateText = ReportTemplate.ReportText
        Me.Text = If(IsNew, "New Report Template", "Report Template - " & ReportTemplate.ReportName)
        mbHasLoaded = True


        Me.Cursor = Cursors.Default
    End Sub


    Private Sub QueryChange(e As Object, p As EventArgs)

        IsDirty = True

    End Sub


    ''' <summary>
    ''' Does no validation of its own; cmdOK_Click runs CheckChanged first. It only assigns
    ''' properties on the template object.
    ''' </summary>
    Public Sub SaveData()
        Me.Cursor = Cursors.WaitCursor


        ' A new template gets a fresh GUID, the caller's ParentGUID as its folder, and the current
        ' Windows user and time as creator.
        If IsNew Then
            ReportTemplate.GUID = Guid.NewGuid().ToString()
            ReportTemplate.FolderGUID = ParentGUID
            ReportTemplate.CreatedBy = Environment.UserName
            ReportTemplate.CreatedDate = Now
        Else
            ReportTemplate.ModifiedBy = Environment.UserName
            ReportTemplate.ModifiedDate = Now
        End If
        ReportTemplate.ReportName = txtName.Text.Trim()
        ReportTemplate.Description = txtDescription.Text
        ReportTemplate.Reference = txtReference.Text
        ReportTemplate.Notes = txtNotes.Text
        ReportTemplate.ReportEnabled = chkEnabled.Checked
        ' Maps the radio buttons back to the two source values that LoadData reads.
        ReportTemplate.ReportSource = If(optShared.Checked, MIROVAN.DataAssetEngine.DataStore.ResourceSources.Shared_File, MIROVAN.DataAssetEngine.DataStore.ResourceSources.Embedded_Text)
        ReportTemplate.ReportFile = txtFile.Text
        ' The definition text is stored whichever source option is selected.
        ReportTemplate.ReportText = ReportTemplateText


        Me.Cursor = Cursors.Default

        ' Clearing IsDirty here means closing the form afterwards shows no save prompt.
        IsDirty = False
        HasSaved = True

    End Sub
    Public Property ReportTemplateID As Integer
        Get
            Return miReportTemplateID

        End Get
        Set(value As Integer)

            miReportTemplateID = value
        End Set
    End Property
    Public Property ReportTemplateGUID As Guid
        Get
            Return mguid

        End Get
        Set(value As Guid)

            mguid = value
        End Set
    End Property
    Public Property ReportTemplate As ReportTemplate
        Get
            Return mReportTemplate
        End Get
        Set(value As ReportTemplate)

            mReportTemplate = value
        End Set
    End Property
    ''' <summary>
    ''' Holds the report definition separately from the template until SaveData. LoadData and
    ''' btnReadRDL_Click fill it.
    ''' </summary>
    Public Property ReportTemplateText As String
        Get
            Return msFormText
        End Get
        Set(value As String)
            msFormText = value

        End Set
    End Property

    Public Property DefaultData As ReportTemplate
        Get
            Return mDefaultData
        End Get
        Set(value As ReportTemplate)
            mDefaultData = value
        End Set
    End Property

    Public Property OriginalData As ReportTemplate
        Get
            Return mOriginalData
        End Get
        Set(value As ReportTemplate)
            mOriginalData = value
        End Set
    End Property
    Public Property IsCopy As Boolean
        Get

            Return mbCopy
        End Get
        Set(value As Boolean)
            mbCopy = value
        End Set
    End Property
    Public Property HasLoaded As Boolean
        Get
            Return mbHasLoaded
        End Get
        Set(value As Boolean)
            mbHasLoaded = value
        End Set
    End Property
    Public Property HasSaved As Boolean
        Get
            Return mbHasSaved
        End Get
        Set(value As Boolean)
            mbHasSaved = value
        End Set
    End Property

    Private moDataSource As MIROVAN.DataEngine.Core.DataSource

    Public Property DataSource As MIROVAN.DataEngine.Core.DataSource
        Get
            Return moDataSource
        End Get
        Set(value As MIROVAN.DataEngine.Core.DataSource)
            moDataSource = value
        End Set
    End Property

    ''' <summary>
    ''' Setting false does not disable cmdOK, so once enabled it stays enabled.
    ''' </summary>
    Public Property IsDirty As Boolean
        Get
            Return mbIsDirty
        End Get
        Set(value As Boolean)

            mbIsDirty = value

            If mbIsDirty Then Me.cmdOK.Enabled = True
        End Set
    End Property

    ''' <summary>
    ''' Set by the caller. It chooses the title, whether SaveData creates the GUID and creator
    ''' fields, and which closing prompt is shown.
    ''' </summary>
    Public Property IsNew As Boolean
    Private mbFolderChanged As Boolean
    ''' <summary>
    ''' Only optShared is handled, but when the two options toggle together, changing either one
    ''' raises this event.
    ''' </summary>
    Private Sub QuerySourceChanged(e As Object, p As EventArgs) Handles optShared.CheckedChanged

        If HasLoaded Then
            ' Points OriginalData at the live template, which is the same reference LoadDefaults
            ' may already hold.
            Me.mOriginalData = ReportTemplate


            IsDirty = True
        End If


    End Sub
    Private Sub QueryChanged(e As Object, p As EventArgs) Handles txtName.TextChanged, txtDescription.TextChanged, txtReference.TextChanged, txtFile.TextChanged, chkEnabled.CheckedChanged

        If HasLoaded Then

            IsDirty = True
        End If


    End Sub
    Private Sub QueryFolderChanged(e As Object, p As EventArgs)

        mbFolderChanged = True
    End Sub

    Public Property FolderChanged As Boolean
        Get
            Return mbFolderChanged
        End Get
        Set(value As Boolean)
            mbFolderChanged = value
        End Set
    End Property
    Private Function DefaultsAreEqual() As Boolean

        Return True

    End Function

    ''' <summary>
    ''' The two images are added every time Load fires. The HasLoaded check avoids reloading data a
    ''' caller has already loaded.
    ''' </summary>
    Private Sub ReportTemplateForm_Load(sender As Object, e As EventArgs) Handles Me.Load



        ImageList1.Images.Add(My.Resources.text_file)
        ImageList1.Images.Add(My.Resources.design)
        If Not HasLoaded Then LoadData()

    End Sub
    Private Function LoadQuery(ByVal sFile As String, Optional ByVal bIsVBSQL As Boolean = False) As Boolean

        Return True

    End Function

    Private Sub LoadTree(ByVal oNode As TreeNode)


    End Sub

    Private Sub ReportTemplateForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.WindowState = FormWindowState.Maximized
    End Sub
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        ' A blank name leaves the form open without saving.
        If Not CheckChanged() Then Exit Sub
        SaveData()
        ' Setting DialogResult before Close tells a modal caller that the template was saved.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub FolderSelect1_FolderChanged() Handles FolderSelect1.Selected

    End Sub


    Private Sub btnReadRDL_Click(sender As Object, e As EventArgs) Handles btnReadRDL.Click
        ' Reads the RDL definition of the report file into the template's embedded text.
        If txtFile.Text.Trim() = "" Then
            Using dlg As New OpenFileDialog()
                dlg.Filter = "RDL files (*.rdl;*.drs;*.drt;*.xml)|*.rdl;*.drs;*.drt;*.xml|All files (*.*)|*.*"
                If dlg.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
                txtFile.Text = dlg.FileName
            End Using
        End If
        Dim rdl As String
        Try
            rdl = IO.File.ReadAllText(txtFile.Text.Trim())
            ' The text is parsed only to check that it is well-formed XML. The parsed document is
            ' discarded.
            Xml.Linq.XDocument.Parse(rdl)
        Catch ex As Exception
            ' Any read or parse failure leaves ReportTemplateText and the source option unchanged.
            MessageBox.Show("The RDL definition could not be read: " & ex.Message, "Read RDL", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try
        ReportTemplateText = rdl
        ' Switching to embedded ensures SaveData stores the source as Embedded_Text along with the
        ' loaded text.
        optEmbedded.Checked = True
        IsDirty = True

    End Sub

End Class
End Namespace
