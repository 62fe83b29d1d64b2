' A Windows Forms dialog that edits one report item in a property grid, previews the image it
' draws, loads it from a file and saves or publishes it. On Load, the item passed in as ReportItem
' becomes the engine object and the grid's selection. LoadData opens a file and deserialises a
' fresh engine object, then Initialize rebinds the grid and preview to it. Grid edits mark the
' form dirty and redraw the preview. Closing checks booSaving, booIsDirty and booNoEvents, and
' asks to save first when there are unsaved changes. SaveData runs a save-as command that raises
' OK on success.
Imports System.Drawing.Drawing2D
Imports MIROVAN.DataReportEngine
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.IO
Imports MIROVAN.UtilityLibrary
Imports System.Xml
Imports MIROVAN.TextEditing
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataEngine.Core


Namespace DataReportDesigner
Public Class ReportPropertiesForm

#Region " Variables "
    ''' <summary>
    ''' The object that is loaded and saved. Load sets it to ReportItem, and LoadData replaces it
    ''' with the deserialised result. btnOK raises OK itself only while this is Nothing, because a
    ''' real save raises OK from SaveData.
    ''' </summary>
    Private WithEvents mobjEngineClass As EngineClassBase

    ''' <summary>
    ''' booIsDirty decides whether closing prompts to save. booNoEvents is set by FinishClose so the
    ''' FormClosing that its own Close call raises returns at once.
    ''' </summary>
    Dim booIsDirty As Boolean, booNoEvents As Boolean
    ''' <summary>
    ''' booSaving is True while SaveData runs, and closing is cancelled during that time. booSaved
    ''' is written by SetIsSaved and FinishClose.
    ''' </summary>
    Dim booSaved As Boolean, booSaving As Boolean, booLoading As Boolean, booFileExists As Boolean

    ''' <summary>
    ''' The path from the last open or save dialog, or an empty string when the dialog was
    ''' cancelled.
    ''' </summary>
    Dim SelectedFile As String
    ''' <summary>
    ''' Records the path of the last successful load, together with booFileExists.
    ''' </summary>
    Dim strFileEvidence As String

    ''' <summary>
    ''' While either flag is True, the grid change handlers ignore property changes.
    ''' ShowImageProperties holds OpeningImageProperties True only while it rebinds the lower grid.
    ''' </summary>
    Private OpeningImageProperties As Boolean
    Private OpeningRDLReports As Boolean

#End Region

#Region " Properties "

    Public Property HasContext As Boolean = True
    Public Property ContextData As DataClass

    ''' <summary>
    ''' Set Property to true to display specific reporting file options. Basically defined internally...
    ''' </summary>
    Public Property Reporting As MIROVAN.DataReportEngine.Reporting
    ''' <summary>
    ''' Set by Initialize and Load to an array holding just ReportItem.
    ''' </summary>
    Public Property ReportItems As IEnumerable(Of Object)
    ''' <summary>
    ''' The item the grid edits, the preview draws and Publish writes out. Nothing when the engine
    ''' object is not a ReportBase.
    ''' </summary>
    Public WithEvents ReportItem As ReportBase

    Public Property ShowType As Boolean = True
    Public Property ShowRDL As Boolean = True
    Public Property IsNew As Boolean = True
    Public Property CheckName As Boolean = True
    Public Property ShowOpenSave As Boolean = True
    ''' <summary>
    ''' When True, FinishClose marks the form saved even if the user discarded the changes.
    ''' </summary>
    Public Property SaveClearsDirty As Boolean = True
    Public Property PreviewItem As Boolean = True
    ''' <summary>
    ''' Chooses which save path btnSave takes. When True, the save runs without asking first.
    ''' </summary>
    Public Property DisableDesigners As Boolean = True
    Public Property OKNoClose As Boolean = True
    ''' <summary>
    ''' ShowPublish sets whether the publish button is visible. Publish, together with having an
    ''' item, sets whether it is enabled. RefreshUI applies both.
    ''' </summary>
    Public Property ShowPublish As Boolean = True
    Public Property Publish As Boolean = True
    Public Property EncryptedSerialisation As Boolean = True
    Public Property BinarySerialisation As Boolean = True
    Public Property BinaryToBase64 As Boolean = True

    ''' <summary>
    ''' At load, ".bin" titles the form "Binary Container". Any other value, including Nothing,
    ''' gives "Report Container".
    ''' </summary>
    Public Property FileExtensions As String
    Public Property DataSource As Object

#End Region

#Region " Events "

    Public Delegate Sub OKEventHandler(sender As Object, e As EventArgs)
    ''' <summary>
    ''' Raised with a Nothing sender after a successful save. btnOK also raises it when there is no
    ''' engine object.
    ''' </summary>
    Public Event OK As OKEventHandler

#End Region

#Region " Properties "

    Public Property SelectedObject As Object

#End Region

#Region " Form Control Settings "

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' The form closes only when SaveData returns True. A successful save has already cleared
    ''' booIsDirty, so the closing that follows goes straight to FinishClose without prompting
    ''' again.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If SaveData() Then
            If mobjEngineClass Is Nothing Then RaiseEvent OK(sender, e)
            Close()
        End If
    End Sub

    ''' <summary>
    ''' Decides whether a close goes ahead. The re-entrant close from FinishClose passes straight
    ''' through, and a close during a save is refused. Unsaved changes get a Yes/No/Cancel prompt:
    ''' Yes saves, No discards, Cancel keeps the form open. Without changes the form closes through
    ''' FinishClose.
    ''' </summary>
    Private Sub ReportPropertiesForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If booNoEvents Then Exit Sub

        If booSaving Then
            e.Cancel = True
        Else
            If booIsDirty Then
                If DisableDesigners Then
                    Select Case MessageBox.Show("Save Changes?", "Report Editor", MessageBoxButtons.YesNoCancel)
                        Case Windows.Forms.DialogResult.Yes
                            ' The form stays open unless SaveData returns True. A cancelled save
                            ' dialog returns False.
                            e.Cancel = Not SaveData()
                        Case Windows.Forms.DialogResult.No
                            ' booSaving is False in this branch, so FinishClose runs and returns
                            ' True. e.Cancel becomes False and the form closes with the edits
                            ' unsaved.
                            e.Cancel = Not (booSaving OrElse FinishClose())
                        Case Else
                            e.Cancel = True
                    End Select
                Else
                    Select Case MessageBox.Show("Save Changes?", "Report Editor", MessageBoxButtons.YesNoCancel)
                        Case Windows.Forms.DialogResult.Yes
                            e.Cancel = Not SaveData()
                        Case Windows.Forms.DialogResult.No
                            e.Cancel = Not (booSaving OrElse FinishClose())
                        Case Else
                            e.Cancel = True
                    End Select
                End If
            Else
                e.Cancel = Not FinishClose()
            End If

        End If
    End Sub

    Private Sub ReportPropertiesForm_FormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' The result of SaveData is ignored here. A cancelled save dialog therefore leaves the form
    ''' open with the edits still marked dirty.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If DisableDesigners Then
            booSaving = True
            SaveData()
        Else
            If MessageBox.Show("Save Changes?", "Report Editor", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
                SaveData()
            End If
        End If
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        LoadData()
    End Sub

    ''' <summary>
    ''' If the engine object is not a ReportBase, ReportItem becomes Nothing. The grid is then
    ''' emptied, the preview cleared and publishing disabled by RefreshUI.
    ''' </summary>
    Public Sub Initialize()
        ' The grid shows the item the engine object holds.
        ReportItem = TryCast(mobjEngineClass, ReportBase)
        ReportItems = New Object() {ReportItem}
        Properties.SelectedObject = ReportItem
        RefreshUI()
        RefreshImage()
    End Sub

    ''' <summary>
    ''' Called with no argument after grid edits, and with False after a load or save. Either way
    ''' booIsDirty ends up equal to e, because the early exit happens only when it already is.
    ''' </summary>
    Public Sub SetIsDirty(Optional e As Boolean = True)
        ' Nothing changes when the value matches both the engine's own IsDirty and booIsDirty.
        If mobjEngineClass IsNot Nothing AndAlso e = mobjEngineClass.IsDirty AndAlso e = booIsDirty Then Exit Sub

        booIsDirty = e
    End Sub

    ''' <summary>
    ''' Sets booSaved from the engine object's own IsDirty. Without an engine object, booSaved keeps
    ''' its old value.
    ''' </summary>
    Private Sub SetIsSaved()
        If mobjEngineClass Is Nothing Then Exit Sub

        booSaved = Not mobjEngineClass.IsDirty
    End Sub

#End Region

#Region " File Formats Subs "

    ''' <summary>
    ''' With no engine object, the open dialog defaults to "xml" and NewReportItem builds an empty
    ''' item from the file. Otherwise the dialog defaults to the engine object's type name. If
    ''' NewReportItem fails, the path is cleared and nothing is loaded. The title is updated on
    ''' every path and ends with an empty path after a cancel.
    ''' </summary>
    Public Sub LoadData()
        If mobjEngineClass Is Nothing Then
            SelectedFile = DisplayFileOpenDialog(Properties, BinariseData:=True, DefaultExtensionType:="xml")
            ' With no item given, the file's root element names the report item it holds.
            If Not String.IsNullOrEmpty(SelectedFile) Then mobjEngineClass = NewReportItem(SelectedFile)
            If mobjEngineClass Is Nothing Then SelectedFile = ""
        Else
            SelectedFile = DisplayFileOpenDialog(Properties, BinariseData:=True, DefaultExtensionType:=mobjEngineClass.GetType.Name)
        End If

        ' booLoading lets the load go ahead even when no file was chosen.
        If (String.IsNullOrEmpty(SelectedFile) = False) OrElse (booLoading = True) Then
            'Make sure to pass as binary
            mobjEngineClass = CType(mobjEngineClass.Deserialize(BinaryDataToDataClass(ContextData, SelectedFile)), EngineClassBase)

            Initialize()

            ' Runs after Initialize, so IsDirty is read from the new object. SetIsDirty(False)
            ' then marks the form clean.
            SetIsSaved()
            SetIsDirty(False)

            booFileExists = True
            strFileEvidence = SelectedFile
        End If

        Text = "Report Properties :: " & SelectedFile

    End Sub

    ''' <summary>
    ''' A new report item of the type that the file's root element names (as a report definition
    ''' names its items), or Nothing, said, when the file holds none.
    ''' </summary>
    Private Function NewReportItem(ByVal file As String) As EngineClassBase
        ' Stays Nothing if the file is not well-formed XML.
        Dim root As String = Nothing
        Try
            ' MoveToContent skips the declaration, comments and whitespace, so LocalName is the
            ' root element's name. An XmlException is swallowed, but other exceptions, such as a
            ' missing file, propagate.
            Using reader As XmlReader = XmlReader.Create(file)
                reader.MoveToContent()
                root = reader.LocalName
            End Using
        Catch ex As XmlException
        End Try
        ' The type is looked up in the assembly that defines ReportBase, under the name
        ' "MIROVAN.DataReportEngine." plus the root name. For example, a root of "ReportImaging"
        ' resolves to MIROVAN.DataReportEngine.ReportImaging.
        Dim itemType As Type = If(String.IsNullOrEmpty(root), Nothing, GetType(ReportBase).Assembly.GetType("MIROVAN.DataReportEngine." & root))
        ' Only a concrete type that derives from ReportBase is accepted. Anything else, including
        ' a name that matches no type, shows a warning and yields Nothing.
        If itemType Is Nothing OrElse itemType.IsAbstract OrElse Not GetType(ReportBase).IsAssignableFrom(itemType) Then
            MessageBox.Show("The file holds no report item: " & file, "Report Properties", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return Nothing
        End If
        ' Activator.CreateInstance needs the type to have a public parameterless constructor.
        Return CType(Activator.CreateInstance(itemType), EngineClassBase)
    End Function

    Private Sub LoadBatchData()

    End Sub

    Private Sub LoadMSStructure()

    End Sub

    Private Sub LoadSingleFile()

    End Sub

    Private Sub LoadXMLFile()

    End Sub

    Private Sub LoadXSLFile()

    End Sub

    Private Sub LoadSQL()

    End Sub

    ''' <summary>
    ''' Returns False when the save dialog is cancelled, so the edits stay unsaved; True on every
    ''' other path, including when there is no engine object.
    ''' </summary>
    Public Function SaveData() As Boolean
        Cursor = Cursors.WaitCursor
        booSaving = True
        ' Starts True, so only a cancelled save dialog returns False.
        Dim saved As Boolean = True

        ' The lambda writes to the captured saved local and to booSaving. Each of its exits clears
        ' booSaving and restores the default cursor.
        Dim SaveAsCommand As New Command(Of Object)(Sub(sender)

                                                         If mobjEngineClass Is Nothing Then
                                                             booSaving = False
                                                             Cursor = Cursors.Default
                                                             Exit Sub
                                                         End If

                                                         ' DisplayFileSaveDialog receives the engine object
                                                         ' and returns the chosen path, or an empty string on
                                                         ' cancel. It offers binary, encrypted XML and
                                                         ' encrypted JSON formats.
                                                         SelectedFile = DisplayFileSaveDialog(mobjEngineClass, "Binary Document|*.bin|Encrypted XML Document|*.xml|Encrypted JSON Document|*.json")
                                                         If SelectedFile = "" Then
                                                             saved = False
                                                             booSaving = False
                                                             Cursor = Cursors.Default
                                                             Exit Sub
                                                         End If

                                                         ' The title shows the file written.
                                                         Text = "Report Properties :: " & SelectedFile

                                                         ' Clearing dirty before raising OK means any OK
                                                         ' handler sees the form as saved.
                                                         SetIsDirty(False)
                                                         booSaving = False

                                                         Cursor = Cursors.Default
                                                         RaiseEvent OK(Nothing, EventArgs.Empty)
                                                     End Sub)
        SaveAsCommand.Execute(Me)

        'Form Name
        CheckFormName()

        Return saved
    End Function

    ''' <summary>
    ''' Sets booNoEvents before Close so the nested FormClosing exits immediately. It always returns
    ''' True, which lets the calling close go ahead.
    ''' </summary>
    Private Function FinishClose() As Boolean
        If SaveClearsDirty Then booSaved = True
        booNoEvents = True
        Close()
        Return True
    End Function

#End Region

#Region " Properties Events "

    ''' <summary>
    ''' Edits made while a grid is being rebound are ignored. Any other edit marks the form dirty
    ''' and redraws the preview.
    ''' </summary>
    Private Sub Properties_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles Properties.PropertyValueChanged
        If OpeningImageProperties Then Exit Sub
        If OpeningRDLReports Then Exit Sub

        SetIsDirty()
        CheckFormName()
        RefreshImage()
    End Sub

    ''' <summary>
    ''' Moving to another grid row redraws the preview as well.
    ''' </summary>
    Private Sub Properties_SelectedGridItemChanged(sender As Object, e As System.Windows.Forms.SelectedGridItemChangedEventArgs) Handles Properties.SelectedGridItemChanged
        RefreshImage()
    End Sub

    Private Sub Properties_Disposed(s As Object, e As EventArgs) Handles Properties.Disposed
    End Sub

#End Region

#Region " Validation "

    Private Sub mobjFormValidate(e As Object)
    End Sub

    Private Sub CheckFormName()

    End Sub

#End Region

#Region " Image Properties "

    ''' <summary>
    ''' Edits to the image's own properties redraw the preview but do not mark the form dirty.
    ''' </summary>
    Private Sub ImageProperties_PropertyValueChanged(s As Object, e As PropertyValueChangedEventArgs) Handles ImageProperties.PropertyValueChanged
        If OpeningImageProperties Then Exit Sub

        RefreshImage()
    End Sub

    Private Sub LoadImageAttributes(e As DataReportEngine.ImageAttributes)

    End Sub

    Public Sub LoadImagePreview()

    End Sub

    ''' <summary>
    ''' The preview shows the image that an imaging item draws from its current properties.
    ''' </summary>
    Private Sub RefreshImage()
        ' A ReportItem that is Nothing or not a ReportImaging clears the preview. Otherwise the
        ' shared GetImage draws the item.
        Dim imaging As ReportImaging = TryCast(ReportItem, ReportImaging)
        ImagePreview.Image = If(imaging Is Nothing, Nothing, ReportImaging.GetImage(imaging))
    End Sub

    ''' <summary>
    ''' The lower grid edits the image of the item's image type (its QR code, barcode, gauge or
    ''' shape), or the imaging item itself.
    ''' </summary>
    Private Sub ShowImageProperties()
        ' An image type outside these four, or a sub-object that is Nothing, makes If fall back to
        ' the imaging item itself. The flag is held True only during the assignment, so the change
        ' events raised by rebinding are ignored.
        Dim imaging As ReportImaging = TryCast(ReportItem, ReportImaging)
        If imaging Is Nothing Then Exit Sub
        Dim image As Object = Nothing
        Select Case imaging.ImageType
            Case ReportImaging.ImageTypes.QRCode : image = imaging.QRCode
            Case ReportImaging.ImageTypes.Barcode : image = imaging.Barcode
            Case ReportImaging.ImageTypes.Gauge : image = imaging.Gauge
            Case ReportImaging.ImageTypes.Shape : image = imaging.Shape
        End Select
        OpeningImageProperties = True
        ImageProperties.SelectedObject = If(image, imaging)
        OpeningImageProperties = False
    End Sub

#End Region

#Region " Image Refresh Controls "

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        RefreshImage()

    End Sub

    Private Sub btnImageProperties_Click(sender As Object, e As EventArgs) Handles btnImageProperties.Click
        ' The button stays disabled while the lower grid is rebound, so it cannot be clicked again
        ' in the middle.
        btnImageProperties.Enabled = False
        ShowImageProperties()
        btnImageProperties.Enabled = True

    End Sub

    Private Sub ReportPropertiesForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The image grid is moved into the right-hand panel and fills it.
        ImageProperties.Parent = SplitContainer2.Panel2
        ImageProperties.Dock = DockStyle.Fill

        Cursor = Cursors.WaitCursor

        SplitContainer1.SplitterDistance = 180
        btnDesigner.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        btnDesigner.FlatAppearance.BorderSize = 1
        btnDesigner.FlatAppearance.BorderColor = Color.White

        SplitContainer2.Dock = DockStyle.Fill
        SplitContainer2.FixedPanel = FixedPanel.Panel2
        SplitContainer2.IsSplitterFixed = True

        ' Panel1 gets the form's width minus its height plus 6. For an 800 by 500 form that is
        ' 294, which leaves the fixed Panel2 about as wide as the form is tall.
        SplitContainer2.SplitterDistance = Me.Width - (Me.Height + 6)

        Select Case FileExtensions
            Case ".bin" : Me.Text = "Binary Container"
            Case Else : Me.Text = "Report Container"
        End Select

        RefreshUI()

        Cursor = Cursors.Default

        ' Runs after RefreshUI, so the grid is bound to ReportItem last, and ReportItems holds
        ' just that one item; the engine object loads and saves it.
        mobjEngineClass = ReportItem
        ReportItems = New Object() {ReportItem}
        Properties.SelectedObject = ReportItem

    End Sub

#End Region

#Region " Extensibility Region, to be filtered Later into MDI Parent form "


    ''' <summary>
    ''' The publish button is shown according to ShowPublish. It is enabled only when Publish is
    ''' True and there is an item.
    ''' </summary>
    Private Sub RefreshUI(ByVal Optional e As Boolean = True)
        btnPublish.Visible = ShowPublish
        btnPublish.Enabled = Publish AndAlso ReportItem IsNot Nothing
    End Sub

    Private Sub ShowRDLSettings()

    End Sub

    Private Sub btnRDL_Click(sender As Object, e As EventArgs) Handles btnRDL.Click
        ShowRDLSettings()
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        Preview()
    End Sub

#End Region

#Region " Image Context Menu "

    Private Sub RefreshImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RefreshImageToolStripMenuItem.Click
        RefreshImage()
    End Sub

    Private Sub CopyImageToBufferToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyImageToolStripMenuItem.Click
        CopyImage()
    End Sub

    Public Sub CopyImage()
        ' Does nothing when the preview has no image.
        If ImagePreview.Image IsNot Nothing Then Clipboard.SetImage(ImagePreview.Image)
    End Sub

    ''' <summary>
    ''' Save Image writes the preview's image to a PNG file.
    ''' </summary>
    Private Sub SaveImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveImageToolStripMenuItem.Click
        ' Without a preview image, no dialog is shown. The dialog is disposed by Using whether or
        ' not a file is saved.
        If ImagePreview.Image Is Nothing Then Exit Sub
        Using dialog As New SaveFileDialog() With {.Filter = "PNG Image|*.png"}
            If dialog.ShowDialog(Me) = DialogResult.OK Then ImagePreview.Image.Save(dialog.FileName, System.Drawing.Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>
    ''' The RDL menu entries forward to btnRDL_Click, which opens the RDL settings.
    ''' </summary>
    Private Sub RDLImagesManagerToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Me.btnRDL_Click(sender, e)
    End Sub

    Private Sub m2kDesignToolbarRefreshImage_Click(sender As Object, e As EventArgs)
        RefreshImage()
    End Sub

    Private Sub m2kDesignToolbarRDLImages_Click(sender As Object, e As EventArgs)
        Me.btnRDL_Click(sender, e)
    End Sub

#End Region

#Region " Code Refactoring Regions "

    ''' <summary>
    ''' Shows the item's HTML, built by the report engine as a report of one section, in a viewer
    ''' window.
    ''' </summary>
    Private Sub Preview()
        ' Each call builds a fresh engine and opens a new non-modal window owned by this form.
        If ReportItem Is Nothing Then Exit Sub
        Dim viewer As New HTMLDataReportViewer() With {.Dock = DockStyle.Fill}
        Dim window As New Form() With {.Text = "Report Preview :: " & ReportItem.GetType().Name, .Size = New Size(640, 480)}
        window.Controls.Add(viewer)
        viewer.LoadHTML(GetItemReporting().GetHTML())
        window.Show(Me)
    End Sub

    ''' <summary>
    ''' The report engine holding the item as the one item of its one section, built.
    ''' </summary>
    Private Function GetItemReporting() As MIROVAN.DataReportEngine.Reporting
        ' Every call attaches ReportItem to a new engine's report. SetReport runs before Build, so
        ' the item is linked to that report when the engine builds.
        Dim engine As New MIROVAN.DataReportEngine.Reporting()
        Dim section As New ReportSection() With {.ReportItems = New ReportItems()}
        section.ReportItems.Add(ReportItem)
        engine.ReportSections.Add(section)
        ReportItem.SetReport(engine.Report)
        engine.Build()
        Return engine
    End Function

#End Region

#Region " Run Reportlet on RDL runtime and preview result "

    Private Sub PreviewImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewImageToolStripMenuItem.Click
        Preview()
    End Sub

    Private Sub btnClearFilter_Click(sender As Object, e As EventArgs)
    End Sub

    Private Sub btnDataFilter_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnDataSource_Click(sender As Object, e As EventArgs)
    End Sub

#End Region

#Region " Options Get / Set / Properties "


    Private Function GetOptions() As Object

    End Function

#End Region

#Region " Parse Documents "

    ''' <summary>
    ''' Publishes the item: its HTML, built as the preview builds it, to the HTML file chosen.
    ''' </summary>
    Private Sub btnPublish_Click(sender As Object, e As EventArgs) Handles btnPublish.Click
        ' The HTML is built the same way as for the preview. Nothing is written if the dialog is
        ' cancelled.
        Using dialog As New SaveFileDialog() With {.Filter = "HTML Document|*.html"}
            If dialog.ShowDialog(Me) = DialogResult.OK Then GetItemReporting().SaveHTML(dialog.FileName)
        End Using
    End Sub

#End Region

#Region " Method Loaders "

    Private Sub LoadDesignerBufferList(ByVal e As ReportDataContextBase)
    End Sub

    Private Function FindDataStructure() As List(Of QueryList)
        Return Nothing
    End Function

    Private Function FindDynamicStructure(ByVal ParamArray Exclude As String()) As List(Of QueryList)
        Return Nothing
    End Function

    Private Function FindUtilityList(ByVal ParamArray Exclude As String()) As List(Of MyList)
        Return Nothing
    End Function

    Private Sub ReportPropertiesForm_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed

    End Sub

#End Region

    Private Sub btnDataMapping_Click(sender As Object, e As EventArgs) Handles btnDataMapping.Click

    End Sub
End Class
End Namespace
