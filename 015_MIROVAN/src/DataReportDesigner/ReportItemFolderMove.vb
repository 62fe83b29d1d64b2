' Dialog that moves report items into a folder picked from the embedded FolderSelect1 tree. A
' caller sets Reporting and FolderType, then calls SetData, which passes both to FolderSelect1,
' loads its tree and shows the current folder names in lblCurrentFolder. On OK, an ID goes to
' Reporting.ReportItems.ItemMove for the same FolderType: the selected node's ID, or the FolderID
' already held when no node is selected. The label is then refreshed and the form closes. Cancel
' closes without moving anything.
Imports Microsoft.VisualBasic.PowerPacks
Imports MIROVAN.Forms
Imports MIROVAN.DataReportEngine
Imports MIROVAN.Controls
Imports System.Drawing.Drawing2D

Namespace DataReportDesigner
Public Class ReportItemFolderMove

#Region "Declarations"

    ''' <summary>
    ''' Set in the FormClosing handler. It is True only when the Cancel button holds focus as the
    ''' form closes.
    ''' </summary>
    Private mblnCancel As Boolean
    Private mblnAllowEscapeKey As Boolean
    Private mblnCheckIsDirty As Boolean
    Private mblnCheckIsNew As Boolean
    ''' <summary>
    ''' Folder category used in three places: FolderSelect1, ItemMove and GetFolderNames. Assign it
    ''' before SetData so that the tree, the move and the label all use the same category.
    ''' </summary>
    Private mFolderType As ReportItemFolder.FolderTypes
    Private mlngCurrentFolderID As Boolean

    Private mstrSelectedFolder As String
    ''' <summary>
    ''' Destination ID passed to ItemMove. It starts at 0 unless the caller assigns FolderID, and
    ''' cmdOK_Click overwrites it only when a node is selected in FolderSelect1.
    ''' </summary>
    Private mintSelectedFolderID As Integer
    Private mstrSelectedFolderGUID As String
    Private mintSelectedFolderIndex As Integer
    Private mintSelectedFolderLevel As Integer

    '/// Properties:
    Private mobjReporting As Reporting

#End Region

#Region "Public Properties"


    Public Property FolderType() As ReportItemFolder.FolderTypes
        Get
            Return mFolderType
        End Get
        Set(ByVal value As ReportItemFolder.FolderTypes)
            mFolderType = value
        End Set
    End Property

    ''' <summary>
    ''' Reads always return True, and any assigned value is discarded.
    ''' </summary>
    Public Property FolderMove() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    Public Property FolderSelected() As String
        Get
            Return mstrSelectedFolder
        End Get
        Set(ByVal Value As String)
            mstrSelectedFolder = Value
        End Set
    End Property

    ''' <summary>
    ''' Target folder for the move (its index in the folder list). cmdOK_Click sets it from the
    ''' folder chosen in FolderSelect1.
    ''' </summary>
    Public Property FolderID() As Integer
        Get
            Return mintSelectedFolderID
        End Get
        Set(ByVal Value As Integer)
            mintSelectedFolderID = Value
        End Set
    End Property

    Public Property FolderGUID() As String
        Get
            Return mstrSelectedFolderGUID
        End Get
        Set(ByVal Value As String)
            mstrSelectedFolderGUID = Value
        End Set
    End Property

    Public Property FolderIndex() As Integer
        Get
            Return mintSelectedFolderIndex
        End Get
        Set(ByVal Value As Integer)
            mintSelectedFolderIndex = Value
        End Set
    End Property

    Public Property FolderLevel() As Integer
        Get
            Return mintSelectedFolderLevel
        End Get
        Set(ByVal Value As Integer)
            mintSelectedFolderLevel = Value
        End Set
    End Property

    '/// Reporting:
    Public Property Reporting() As Reporting
        Get
            Return mobjReporting
        End Get
        Set(ByVal Value As Reporting)
            mobjReporting = Value
        End Set
    End Property

    '/// IsDirty:
    Public Property IsDirty() As Boolean
        Get
            Return mblnCheckIsDirty
        End Get
        Set(ByVal Value As Boolean)
            mblnCheckIsDirty = Value
        End Set
    End Property

    '/// IsNew:
    Public Property IsNew() As Boolean
        Get
            Return mblnCheckIsNew
        End Get
        Set(ByVal Value As Boolean)
            mblnCheckIsNew = Value
        End Set
    End Property

#End Region

#Region "Form functions:"

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' The target ID is the folder chosen in FolderSelect1.
        If Me.FolderSelect1.SelectedNode IsNot Nothing Then mintSelectedFolderID = Me.FolderSelect1.SelectedID

        ' ItemMove receives both the folder category and the ID. If nothing is selected and
        ' FolderID was never assigned, the ID sent is 0.
        mobjReporting.ReportItems.ItemMove(Me.FolderType, mintSelectedFolderID)

        ' GetFolderNames is queried again after ItemMove so that the label matches the folder
        ' state after the move.
        Me.lblCurrentFolder.Text = "Current Folder:  " & mobjReporting.GetFolderNames(Me.FolderType)

        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub ReportItemFolderMove_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Every close ends here, whether from either button or the window frame. The flag depends
        ' on which control has focus, not on which button was clicked, so a frame close while
        ' another control has focus leaves it False.
        mblnCancel = Me.cmdCancel.Focused

    End Sub

    Private Sub FolderSelect1_SelectedFolderChanged() Handles FolderSelect1.Selected

    End Sub

    Private Sub FolderSelect1_FolderDoubleClicked(ByVal node As TreeNode) Handles FolderSelect1.NodeDblClicked

    End Sub

    Private Sub txtReportFolder_Leave(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

    Private Sub InitData()

        ' Reporting must be assigned before this runs. FolderSelect1 gets the same Reporting value
        ' and folder category that ItemMove will later use.
        Me.FolderSelect1.Reporting = Me.Reporting
        Me.FolderSelect1.FolderType = Me.FolderType

    End Sub

    Private Sub SetPreviewLayout()

    End Sub

    Public Sub SetData()

        InitData()
        ' LoadData runs after InitData so that the tree is built from the Reporting and FolderType
        ' just passed in.
        Me.FolderSelect1.LoadData()
        ' This line calls mobjReporting directly, so Reporting is a precondition of SetData as
        ' well as of cmdOK_Click.
        Me.lblCurrentFolder.Text = "Current Folder:  " & mobjReporting.GetFolderNames(Me.FolderType)

    End Sub

#End Region

#Region "Folder Node Clicks"

    Private Sub FOLDERFILES_DoubleClick(ByVal nd As TreeNode)

    End Sub

    Private Sub GO_DoubleClickFile(ByVal nd As TreeNode)

    End Sub

    Private Sub RUN_DOUBLECLICK(ByVal startnode As TreeNode)

    End Sub

#End Region

End Class
End Namespace
