' A Windows Forms MDI child that holds a data table, an XML data path and mapping settings, and
' tracks its load, change and save state through private flags. Setting DataTable or DataXML
' derives the current file name. LoadSchema fills the table list from the DataSet that owns
' DataTable. LoadData and SaveData raise the filter-changes flag while they run and clear the
' change flags. DefaultDesignSettings resets the state flags and enables the data functions only
' when a table is set, and the tool bar buttons copy their Enabled state from the menu items.
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataEngine.Core
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataAssetDesigner

Public Class frmDataMapping
    Inherits System.Windows.Forms.Form
    Implements IMRUClient

    Private MRUFile As MRUFileManager

    Private mstrFileName As String
    Private mblnHasChanged As Boolean
    Private mblnIsReady As Boolean
    Private mstrLoadedFile As String

    Private mblnStoreChanges As Boolean
    Private mblnHasChangedToDataXML As Boolean
    Private mblnNamespaceApplied As Boolean
    Private mstrNamespace As String
    Private mblnSaved As Boolean
    Private mblnHasChangedToSchema As Boolean
    Private mblnSetDirty As Boolean
    Private mstrCurrentFile As String

    Private mblnFilterChangesData As Boolean
    Private mblnHasChangedIndicate As Boolean

    Private _Data As Object
    Private mdtData As System.Data.DataTable
    Private mstrDataXML As String

    Public DataColumns As String()

    ''' <summary>
    ''' The getter always returns True and the setter discards the value; ContextChecked,
    ''' ShowOKCancel and CanConnect behave the same way.
    ''' </summary>
    Public Property RememberFormMetrics() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Property ContextChecked() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

#Region " Properties "
    Public Property DataSource() As Object
        Get
            Return _Data
        End Get
        Set(ByVal Value As Object)
            _Data = Value
        End Set
    End Property

    Public Property DataTable() As System.Data.DataTable
        Get
            Return mdtData
        End Get
        Set(ByVal value As System.Data.DataTable)
            mdtData = value

            ' The current file name is the table name plus ".xml", so a table named "Orders" gives
            ' "Orders.xml".
            mstrCurrentFile = mdtData.TableName & ".xml"
        End Set
    End Property

    Public Property DataXML() As String
        Get
            Return mstrDataXML
        End Get
        Set(ByVal value As String)
            mstrDataXML = value

            ' Only a path to an existing file replaces the current file name, with its file name
            ' part, so "C:\data\Orders.xml" gives "Orders.xml"; any other path leaves the name
            ' from the DataTable setter in place.
            If System.IO.File.Exists(mstrDataXML) = True Then
                mstrCurrentFile = System.IO.Path.GetFileName(mstrDataXML)
            End If
        End Set
    End Property
    Public Property DataTableProject() As MIROVAN.DataAssetEngine.DataTableProject

    Public Property DataSourceType() As DataSourceTypes
    Public Property DataNamespace() As MIROVAN.DataEngine.Core.DataNamespace
    Public Property ConnectionString() As String

    Public Property DataMapping() As DataSourceMapping
#End Region

#Region " Form Settings "
    Public Property ShowOKCancel() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Public Property CanConnect() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    Private Sub DefaultDesignSettings(Optional ByVal defaults As Boolean = True)

        ' A form that is not top level can be hosted as a child of the application shell assigned
        ' next.
        Me.TopLevel = False
        'set forms to be a control of the active mdi that was
        'set in startup

        Me.MdiParent = AppUI.ApplicationShell
        Me.ControlBox = True
        Me.ShowInTaskbar = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)

        Me.MinimizeBox = True
        Me.MaximizeBox = True
        Me.Text = Me.Text

        ' After a reset, the namespace counts as applied, nothing counts as changed, the state
        ' counts as saved, and the form is not ready yet.
        Me.mblnNamespaceApplied = True
        Me.mstrNamespace = ""
        Me.mblnHasChanged = False
        Me.mblnSaved = True
        Me.mblnIsReady = False

        Me.mblnFilterChangesData = False
        Me.mblnHasChangedIndicate = False

        ' The menu must be set up first, because SetupToolStrip copies each button's Enabled state
        ' from its menu item.
        Me.SetupFunctionMenu()
        Me.SetupToolStrip()

        Me.lblDetails.Text = ""

        ' XML data counts as changed until LoadData, SaveData or LoadXMLTree clears this flag.
        Me.mblnHasChangedToDataXML = True
    End Sub
#End Region

#Region " Class Methods "

#Region " PopulateControls "
    Public Sub LoadSchema()
        Me.cboDataTables.BeginUpdate()

        Me.cboDataTables.Items.Clear()
        ' Every table in the DataSet that owns DataTable is listed, so DataTable must be set and
        ' must belong to a DataSet before this runs.
        For Each dt As System.Data.DataTable In Me.DataTable.DataSet.Tables
            Me.cboDataTables.Items.Add(dt)
        Next

        Me.cboDataTables.EndUpdate()
        ' Each item is a DataTable object, and this makes the list show its TableName.
        Me.cboDataTables.DisplayMember = "TableName"

        If Me.cboDataTables.Items.Count > 0 Then
            'Select the first data table
            Me.cboDataTables.SelectedIndex = 0

            Me.chkTranspose.Checked = True

            Dim dc As DataColumn
            If Me.DataTable.DataSet.Tables.Count > 0 Then
                ' Each column overwrites the label, so it ends up showing the last column of the
                ' first table; a table with no columns leaves the label unchanged.
                For Each dc In Me.cboDataTables.SelectedItem.Columns
                    Me.lblColumnProperties.Text = dc.ColumnName
                Next
            End If
        End If

    End Sub

    Private Sub ShowColumnHint()

        Me.lblColumnProperties.Text = "Double-click to change data field"

    End Sub
#End Region

#Region " LoadData, SaveData "

    Public Sub LoadData()
        ' The flag stays raised for the whole load and is lowered again at the end.
        Me.mblnFilterChangesData = True

        ' ".xml" is appended unless the name already has that extension, so "Orders" becomes
        ' "Orders.xml". The comparison is case-sensitive, so "Orders.XML" becomes
        ' "Orders.XML.xml".
        If System.IO.Path.GetExtension(Me.DataTable.TableName) <> ".xml" Then
            Me.DataTable.TableName &= ".xml"
        End If

        ' When no file exists at the DataXML path, both change flags are cleared, so the form
        ' starts out unchanged.
        If System.IO.File.Exists(Me.DataXML) = False AndAlso Me.DataTable IsNot Nothing Then
            Me.mblnHasChanged = False
            Me.mblnHasChangedToDataXML = False
        End If

        Me.mblnFilterChangesData = False

    End Sub

    Private Sub LoadXMLTree()

        Me.mblnHasChanged = False
        Me.mblnHasChangedToDataXML = False

    End Sub

    Private Sub LoadSchemaTree()

        Dim strDataTable As String
        If Me.DataTable IsNot Nothing Then
            strDataTable = Me.DataTable.TableName
        End If
        Me.mnuViewDataXSD.Text = strDataTable

        ' The dirty flag is cleared and then set again, and the schema itself counts as unchanged.
        Me.mblnSetDirty = False

        Me.mblnSetDirty = True
        Me.mblnHasChangedToSchema = False

    End Sub

    Public Sub SaveData()
        Me.mblnFilterChangesData = True

        ' In Visual Basic a Nothing string equals "", so an unset path also leads to the message.
        ' In that case the change flags stay as they were.
        If Me.DataXML <> "" Then
            mblnHasChanged = False
            mblnHasChangedToDataXML = False
        Else
            MsgBox(String.Concat(Messages.res120Exception, ": ", Messages.CannotSaveData))
        End If

        Me.mblnFilterChangesData = False

    End Sub

#End Region

#Region " General Form, Control Functions and Properties "
    Private Function RequiredComponentsExist() As Boolean
        ' And evaluates both null checks; the result is True only when both controls exist.
        RequiredComponentsExist = (Me.ColumnProperties IsNot Nothing And Me.lsvDataColumns IsNot Nothing)

    End Function
#End Region

#End Region

    Public Sub OpenMRUFile(ByVal fileName As String) Implements IMRUClient.OpenMRUFile
        ' The file name is only recorded here.
        Me.mstrLoadedFile = fileName

    End Sub

#Region " Menu and Tool Bar Setup "

    ''' <summary>
    ''' The data functions (filter, clear filters, distinct, XQuery, auto-generate) work on the
    ''' data table, so they are enabled only while one is set.
    ''' </summary>
    Private Sub SetupFunctionMenu()
        ' This is read once, at setup time, so assigning DataTable later does not change the menu
        ' by itself.
        Dim hasTable As Boolean = Me.DataTable IsNot Nothing
        Me.DataFilterToolStripMenuItem.Enabled = hasTable
        Me.mnuDataClearFilters.Enabled = hasTable
        Me.mnuDataDistinct.Enabled = hasTable
        Me.mnuDataOpenXQuery.Enabled = hasTable
        Me.FilterDesignerToolStripMenuItem.Enabled = hasTable
        Me.mnuToolsAutoGenerate.Enabled = hasTable
    End Sub

    ''' <summary>
    ''' The tool bar's buttons follow the menu items they stand for.
    ''' </summary>
    Private Sub SetupToolStrip()
        Me.DataFilterToolStripButton.Enabled = Me.DataFilterToolStripMenuItem.Enabled
        Me.ClearFilterToolStripButton.Enabled = Me.mnuDataClearFilters.Enabled
        Me.DistinctToolStripButton.Enabled = Me.mnuDataDistinct.Enabled
        Me.XQueryDesignerToolStripButton.Enabled = Me.mnuDataOpenXQuery.Enabled
        Me.FilterDesignerToolStripButton.Enabled = Me.FilterDesignerToolStripMenuItem.Enabled
        Me.AutoGenerateToolStripButton.Enabled = Me.mnuToolsAutoGenerate.Enabled
    End Sub

#End Region

End Class
