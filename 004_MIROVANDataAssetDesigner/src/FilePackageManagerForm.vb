Imports MIROVAN.DataAssetEngine
Imports MIROVAN.UtilityLibrary
Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms.Design
Imports MIROVAN.DataURIHelper

Imports MIROVAN.EnhControls

<LicenseProvider(GetType(MIROVAN.DataEncryptTool.Retail.LicenseProvider))>
Partial Public Class FilePackageManagerForm
    Inherits System.Windows.Forms.Form
    Implements MIROVAN.UtilityLibrary.IMRUClient

#Region "  Class Methods  "
    Shared Sub New()
        ' Runs once before first use; without a granted license Validate throws, and every later
        ' use of the form then fails with TypeInitializationException.
        LicenseManager.Validate(GetType(FilePackageManagerForm))
    End Sub

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
#End Region

#Region "  Fields  "
    Private mLastRefresh As DateTime
    Private MRUFileManager As MIROVAN.UtilityLibrary.MRUFileManager
    Private mFileName As String
    Private mIsDirty As Boolean
    Private mIsLoading As Boolean
    Private mFileExtensions As String
    Private mIsExecuting As Boolean
    Private mCancelExecute As Boolean
    Private mCurrentPath As String
    Private mSelectedFiles As ArrayList
    Private mCurrentItem As MIROVAN.EnhControls.CShItem
    Private mLastDirectory As String
    ''' <summary>
    ''' Shared by all instances and created signaled, so waits pass until something resets it.
    ''' </summary>
    Private Shared mExecuteResetEvent As New System.Threading.ManualResetEvent(True)
    Private mActiveListView As MIROVAN.EnhControls.EnhListView
    Private mSortColumn As Integer
    Public WithEvents ExecutionProgress As frmExecutionProgress
    Private mStatusText As String
#End Region

#Region "  Event Sink  "
    ''' <summary>
    ''' Handles clauses follow whatever instance is assigned here; assigning Nothing detaches them.
    ''' </summary>
    Public WithEvents EventSink As MIROVAN.DataAssetEngine.EventSink
#End Region

    ''' <summary>
    ''' Takes a package file picked from the recent files list as the form's file.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal fileName As String) Implements MIROVAN.UtilityLibrary.IMRUClient.OpenMRUFile
        mFileName = fileName
    End Sub

End Class
