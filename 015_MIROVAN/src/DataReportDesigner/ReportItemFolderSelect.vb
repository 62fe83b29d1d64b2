' Dialog that lets a caller pick a folder of a given FolderType from the embedded FolderSelect1
' tree and read the choice back. The caller assigns Reporting and FolderType, then calls SetData,
' which passes both to FolderSelect1 and loads its tree. OK copies the selected node's text, GUID,
' index, ID and level into the Folder* properties and closes; Cancel just closes. Nothing is moved
' or saved here, since the dialog only records the selection.
Imports Microsoft.VisualBasic.PowerPacks
Imports MIROVAN.Forms
Imports MIROVAN.DataReportEngine
Imports MIROVAN.Controls
Imports System.Drawing.Drawing2D

Namespace DataReportDesigner
Public Class ReportItemFolderSelect

#Region "Declarations"

    ''' <summary>
    ''' Cleared by OK and set by Cancel, then reassigned in the FormClosing handler from whether the
    ''' Cancel button holds focus. The closing handler runs last, so its value is the one that
    ''' remains.
    ''' </summary>
    Private mblnCancel As Boolean
    Private mblnAllowEscapeKey As Boolean
    Private mblnCheckIsDirty As Boolean
    Private mblnCheckIsNew As Boolean
    Private mFolderType As ReportItemFolder.FolderTypes
    Private mlngCurrentFolderID As Boolean

    Private mstrSelectedFolder As String
    ''' <summary>
    ''' Like the text, GUID, index and level fields, this is filled only by cmdOK_Click. After
    ''' Cancel, all of them keep the values they held before the dialog was shown.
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

        mblnCancel = False

        ' All five values are read from FolderSelect1 at the moment OK is clicked. No check is
        ' made that a node is selected.
        Me.FolderSelected = Me.FolderSelect1.SelectedText
        Me.FolderGUID = Me.FolderSelect1.SelectedGUID
        Me.FolderIndex = Me.FolderSelect1.SelectedIndex
        Me.FolderID = Me.FolderSelect1.SelectedID
        Me.FolderLevel = Me.FolderSelect1.SelectedLevel

        ' Close raises FormClosing, which runs after the assignments above and sets mblnCancel
        ' again.
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        mblnCancel = True

        ' As with OK, the FormClosing handler runs during Close and recomputes mblnCancel from the
        ' Cancel button's focus.
        Me.Close()

    End Sub

    Private Sub ReportItemFolderSelect_Closing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        ' Runs on every close, including a close from the window frame. The result is True only
        ' when Cancel has focus at that moment.
        mblnCancel = Me.cmdCancel.Focused

    End Sub

    Private Sub FolderSelect1_SelectedFolderChanged() Handles FolderSelect1.Selected

    End Sub

    Private Sub FolderSelect1_FolderDoubleClicked(ByVal node As TreeNode) Handles FolderSelect1.NodeDblClicked

    End Sub

    Private Sub txtReportFolder_Leave(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub InitData()

        ' Reporting and FolderType must be set before SetData, because FolderSelect1 builds its
        ' tree from them.
        Me.FolderSelect1.Reporting = Me.Reporting
        Me.FolderSelect1.FolderType = Me.FolderType

    End Sub

    Private Sub SetPreviewLayout()

    End Sub

    Public Sub SetData()

        InitData()
        ' Only the tree is loaded here. LoadData follows InitData so that it sees the Reporting
        ' and FolderType just passed in.
        Me.FolderSelect1.LoadData()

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
