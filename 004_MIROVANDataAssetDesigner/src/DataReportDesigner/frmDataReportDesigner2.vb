' Hosts the data report designer window: it prepares the tree-menu icons, shows the schema and
' connection controls, and can build the schema definition from a file when the active loader is
' not set to build it on its own. Shared engine state comes through DataEngineController: its
' ActiveLoader drives schema building, its ActiveConnector feeds the login dialog, and its
' PROJECTS collection gates project loading. Menu and toolbar clicks reach the form through
' Handles clauses and forward to private helpers such as SaveAndClose, ShowConnectionDialog,
' RefreshTree and ShowAbout. Edit and print commands work through activeEditor, which is late
' bound, so its members are resolved at run time.
Imports MIROVAN.DataAssetDesigner
#Region "REGION IMPORTS"

Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataEngine.Core.DataReportEngine
Imports MIROVAN.DataEngine.Core.Utilities
Imports MIROVAN.DataEngine.Core.Utilities.Utilities
Imports ICSharpCode.XmlEditor
Imports System.ServiceModel
Imports MIROVAN.UtilityLibrary.VaultUtil
Imports MIROVAN.DataEngine.Core.Data
Imports System.Web
Imports System.IO
Imports System.Xml.XPath
Imports MIROVAN.XmlEditor
Imports Newtonsoft.Json.Linq
Imports System.Net.Mail
Imports MIROVAN.DataEngine.Core.OS
Imports MIROVAN.DataEngine.Core.OS.OS
Imports MIROVAN.EnhControls
Imports System.IO.Compression
#End Region
Namespace Global.DataReportDesigner
Partial Friend Class frmDataReportDesigner2
#Region "REGION VARIABLES"
    ''' <summary>
    ''' Late-bound editor target for the Select All and Print handlers. It must be set to an object
    ''' that exposes SelectAll and SelectionLength before those commands fire, or the call fails at
    ''' run time.
    ''' </summary>
    Private activeEditor As Object
    Public DataContext As Object
    Public ReportContext As Object
    Private mIsInitialized As Boolean
    Private mObject1 As Object
    Private mObject2 As Object
    Private mObject3 As Object
    Private mObject4 As Object
    Private mObject5 As Object
    Private mObject6 As Object
    Private mObject7 As Object
    ''' <summary>
    ''' Source kind for the designer, typed by the engine's DataSourceTypes enumeration, unlike the
    ''' neighbouring Object-typed public fields.
    ''' </summary>
    Public SourceType As MIROVAN.DataEngine.Core.DataSourceTypes
    Public ConnectionInfo As Object
    Public SchemaInfo As Object
    Public ProjectInfo As Object
#End Region

#Region "REGION FORM EVENTS"
    ''' <summary>
    ''' Public entry point that readies the window. The wait cursor covers only the image-list
    ''' rebuild and is reset before the panel and schema steps run.
    ''' </summary>
    Public Sub InitializeDesigner()
        Cursor.Current = Cursors.WaitCursor
        Me.Name = "DataReportDesigner"
        ' Clearing first keeps repeated calls from appending a second copy of the strip, which
        ' would shift every index used below.
        _imgList.Images.Clear()
        ' The Bitmap(Type, String) constructor reads an embedded resource from the form's
        ' assembly. AddStrip splits it into images of the list's ImageSize width, so the strip
        ' must hold at least eight images for the loop below.
        _imgList.Images.AddStrip(New Bitmap(GetType(frmDataReportDesigner2), "outlookimages.bmp"))
        _mnuTree.ImageList = _imgList
        Dim itmCode As Integer = 0

        ' Menu items 6 through 10 take images 3 through 7 (itmCode - 3). For example, item 6 gets
        ' image 3 and item 10 gets image 7, so _mnuTree needs at least eleven items.
        For itmCode = 6 To 10
            _mnuTree.Items(itmCode).Image = _imgList.Images(itmCode - 3)
        Next
        Cursor.Current = Cursors.Arrow
        ' Opens the left panel and shows the XSD path, load, connection and database controls
        ' together, so the schema and connection inputs are visible once the icons are set.
        Me.SplitContainer1.Panel1Collapsed = False
        Me.tabSchema.Enabled = True
        Me.lblXSD.Visible = True
        Me.txtXSDPathName.Visible = True
        Me.btnLoadSchema.Visible = True
        Me.btnConnection.Visible = True
        Me.txtConnectionString.Visible = True
        Me.lblConnection.Visible = True
        Me.fraDatabase.Visible = True
        ''''///USE CASE 3: USER LOADS A SCHEMA FILE IN DESIGN-TIME
        ''''//Me should display the schema in a viewer where we can slide the objects (nodes) side to side, review them etc
        ''''//At a later day we will add a canvas viewer that captures hinting data from the schema file, how to handle that is TBD
        If DataEngineController.ActiveLoader.AutoBuildSchemaDefinitionFile = False Then
            DataEngineController.ActiveLoader.BuildSchemaDefinitionFromFile()
        End If

        Me.WindowState = FormWindowState.Maximized
        ' Maximised but not kept above other windows, so dialogs opened later, such as the login
        ' form, can appear in front of it.
        Me.TopMost = False
    End Sub
    Private Sub MaximizeWindow()
        Me.WindowState = FormWindowState.Maximized
    End Sub
    ''' <summary>
    ''' Returns False only when the user picks Cancel; Yes and No both fall through to True.
    ''' intNumChanges is set to 1 before the zero test, so the prompt is shown on every call.
    ''' </summary>
    Private Function ConfirmSaveChanges() As Boolean
        Dim intNumChanges = 0
        intNumChanges = 1
        If intNumChanges = 0 Then
            Return True
        End If

        Select Case MsgBox("Changes have been made." & vbCrLf & "Save changes now?", MsgBoxStyle.YesNoCancel, "Save Changes")
            Case MsgBoxResult.Yes

            Case MsgBoxResult.No

            Case MsgBoxResult.Cancel
                Return False
        End Select
        Return True
    End Function

    Private Sub SaveAndClose()
    End Sub
    Private Sub CloseDesigner(Optional ByVal closing As Boolean = True)
    End Sub
    ''' <summary>
    ''' One handler serves the toolbar Save button and both Save menu items, so the three commands
    ''' behave alike.
    ''' </summary>
    Private Sub SaveToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripButton.Click, SaveToolStripMenuItem.Click, SaveXSDToolStripMenuItem.Click
        Me.SaveAndClose()
    End Sub
    ''' <summary>
    ''' Toolbar and menu Connect both route to the same login flow.
    ''' </summary>
    Private Sub ConnectToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ConnectToolStripButton1.Click, ConnectStripMenuItem.Click
        Me.ShowConnectionDialog()
    End Sub
    Private Sub LoadSchemaButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub LoadSchema()
        Me.OpenSchemaFile()
    End Sub
    ''' <summary>
    ''' Sets up the layout in a fixed order: panel and tab first, then tree, projects, menus,
    ''' validation and toolbar. ValidateDesigner's result is not checked here, so the toolbar step
    ''' runs either way.
    ''' </summary>
    Private Sub InitializeLayout()
        Me.SplitContainer1.Panel1Collapsed = False
        Me.tabSchema.Visible = True

        Me.InitializeTree()
        Me.LoadProjects()
        Me.InitializeMenus()
        Me.ValidateDesigner()
        Me.InitializeToolbar()
    End Sub

    Private Sub ShowSchemaPanel()
        Me.SplitContainer1.Panel1Collapsed = False
        Me.tabSchema.Visible = True
    End Sub
    Private Sub DesignerAction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    ''' <summary>
    ''' Runs after the form has closed. It calls CloseDesigner with its default closing = True, then
    ''' hides the form.
    ''' </summary>
    Private Sub Form_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Me.CloseDesigner()
        Me.Visible = False
    End Sub
    ''' <summary>
    ''' Creates a cnMIROVANDataV9 connector only when none is active, so an existing connector and
    ''' its settings are reused. The Using block disposes the login form once the modal dialog
    ''' returns, whatever the result.
    ''' </summary>
    Public Sub ShowConnectionDialog()
        If DataEngineController.ActiveConnector Is Nothing Then
            DataEngineController.SetActiveConnector(New cnMIROVANDataV9)
        End If
        Using frmLoginObj = New frmLogin(DataEngineController.ActiveConnector)
            If frmLoginObj.ShowDialog() = DialogResult.OK Then
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Limits the file picker to .xsd files, matching the schema input shown by InitializeDesigner.
    ''' </summary>
    Private Sub OpenSchemaFile()
        Dim ofd As New OpenFileDialog
        ofd.Filter = "XSD Files (*.xsd)|*.xsd"

        If ofd.ShowDialog() = DialogResult.OK Then
        End If
    End Sub
    Private Sub InitializeTree()
    End Sub
    Public Sub RefreshDesigner()
    End Sub
    ''' <summary>
    ''' Returns at once when DataEngineController.PROJECTS is empty.
    ''' </summary>
    Public Sub LoadProjects()
        If DataEngineController.PROJECTS.Count = 0 Then
            Exit Sub
        End If
    End Sub
    Private Sub EscapeKey_Handler(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub ShowHelpSearch()
    End Sub
    Public Sub InitializeMenus()
    End Sub
    ''' <summary>
    ''' The silent flag is accepted but does not change the result, which is always True.
    ''' </summary>
    Private Function ValidateDesigner(Optional ByVal silent As Boolean = False) As Boolean
        Return True
    End Function
    Private Sub InitializeToolbar()
    End Sub
    ''' <summary>
    ''' The key argument is not used; every call refreshes the whole tree.
    ''' </summary>
    Private Sub RefreshKey(ByVal key As String)
        Me.RefreshTree()
    End Sub
    Public Sub RefreshTree()
    End Sub
    ''' <summary>
    ''' View &gt; Refresh goes through the same RefreshTree path as RefreshKey.
    ''' </summary>
    Private Sub MenuViewItemRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuViewItemRefresh.Click
        Me.RefreshTree()
    End Sub
    Private Function GetDefaultFont(Optional ByVal fontName As String = "") As String
    End Function
    Private Function GetDefaultFontSize(Optional ByVal fontName As String = "") As String
    End Function

    Private Sub ViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub EnterKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.CloseDesigner()
    End Sub

    Private Sub PrintRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Unload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub ShowContextHelp()
    End Sub
    ''' <summary>
    ''' Kept as a click entry so context help can be reached from a menu or key binding through
    ''' ShowContextHelp.
    ''' </summary>
    Private Sub ContextHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ShowContextHelp()
    End Sub
    Public Sub ShowHelp(Optional ByVal helpFile As String = "", Optional ByVal helpTopic As String = "", Optional ByVal helpKeyword As String = "", Optional ByVal helpContext As String = "")
    End Sub
    Public Sub ShowAbout()
    End Sub
    Private Sub HelpSearch()
    End Sub
    Private Sub HelpOnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub HelpContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub HelpReadMe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub HelpLicenseInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub ShowFieldsDeleted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub HideFieldsDeleted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub RelatedRecords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub RemoveTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub EditMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub CopyDefinition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub CopyToDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub OpenObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub MaintainSelection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub DuplicateField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub HardwareId_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Properties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Connect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub NewReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub NewField_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub ClearSelection()

    End Sub
    Private Sub TreeNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Tree_MouseDown(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub Tree_RightClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub SelectNode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub TreeTables_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles _treeTables.AfterSelect
    End Sub
    Private Sub Form_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    End Sub
    Private Sub TreeTables_NodeMouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles _treeTables.NodeMouseDoubleClick
    End Sub
    ''' <summary>
    ''' Help &gt; About forwards to ShowAbout.
    ''' </summary>
    Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click
        Me.ShowAbout()
    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click

    End Sub
    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click

    End Sub

    Private Sub PrintSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub PrintReportArea_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PrintActiveRecord_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub PrintSelectedRecords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub PrintActiveTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Search_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub SearchAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub ClearFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Sort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub UpdateWindowMenu()
    End Sub

    Private Sub Cascade_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Tile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub WindowMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub ArrangeIcons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub CloseAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub ShowChildWindows()
    End Sub
    Private Sub ArrangeIcons()
    End Sub
    Private Sub UpdateToolbar()
    End Sub
    Private Sub UpdateEditMenu()
    End Sub

#End Region

#Region "REGION PRIVATE FUNCTIONS"

    ''' <summary>
    ''' Acts on whatever activeEditor points to at click time, because the call is resolved late.
    ''' </summary>
    Private Sub EditSelectAllMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EditSelectAllMenuItem.Click
        Me.activeEditor.SelectAll()
    End Sub
    Private Sub PrintToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripButton.Click, PrintToolStripMenuItem.Click
        ' SelectionLength is read late-bound from activeEditor. A positive value means a selection
        ' exists; zero leads to no print branch.
        If activeEditor.SelectionLength > 0 Then
        End If
    End Sub

    ''' <summary>
    ''' Declared without parameters. Visual Basic allows this in a Handles clause, so one routine
    ''' serves both the print preview menu item and the toolbar button.
    ''' </summary>
    Private Sub PrintPreview_Click() Handles PrintPreviewToolStripMenuItem.Click, PrintPreviewToolStripButton.Click
    End Sub

#End Region

#Region "REGION PROCEDURES"

#End Region
End Class
End Namespace
