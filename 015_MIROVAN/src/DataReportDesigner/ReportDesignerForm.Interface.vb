Imports MIROVAN.UtilityLibrary

Namespace DataReportDesigner
Partial Public Class ReportDesignerForm
    Inherits System.Windows.Forms.Form
    Implements IMRUClient

	''' <summary>
	''' Public WithEvents fields can be reassigned from outside the form. That rebinds any
	''' Handles-based handlers to the assigned object, and setting one to Nothing leaves them
	''' unattached.
	''' </summary>
	Public WithEvents mnuEditDesigner As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents ToolStripSeparator60 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents RSSFeedsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator63 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents ReportManagerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents ToolStripSeparator64 As System.Windows.Forms.ToolStripSeparator
	''' <summary>
	''' These move items are Private, so only this class can replace them and change their handler
	''' wiring.
	''' </summary>
	Private WithEvents mnuEditMoveTop As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents mnuEditMoveBottom As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents MoveTopItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem
	Private WithEvents MoveBottomItemContextMenuItem As System.Windows.Forms.ToolStripMenuItem

#Region " Interface Definition"

    ''' <summary>
    ''' Indicates if a report is opened/being designed.
    ''' </summary>
    Public ReadOnly Property IsDirty As Boolean
        Get
            Return XmlReportModified
        End Get
    End Property

    ''' <summary>
    ''' Indicates whether or not the UI for connecting to a URL is enabled or disabled.
    ''' </summary>
    Public Property CanConnect As Boolean
        Get
            Return btnOpenDataSource.Enabled
        End Get
        Set(ByVal value As Boolean)
            btnOpenDataSource.Enabled = value
            mnuFileOpenDataSource.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Returns True if all windows related to the report designer are open (visible) or False if one or more of the
    ''' windows are closed (not visible).
    ''' </summary>
    Public Property ShowOKCancel As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)

        End Set
    End Property

    ''' <summary>
    ''' Sets the dirty (IsDirty) property back to False to indicate that all files are saved.
    ''' </summary>
    Public Sub SetIsDirty(Optional ByVal e As Boolean = True)
        XmlReportModified = Not e
        If e Then LastReportXMLSaved = ReportXML
        RefreshStatus()
    End Sub

#End Region

    ''' <summary>
    ''' Starts a new report from the given design XML (an empty one when none is given).
    ''' </summary>
    Public Sub NewFile(Optional ByVal designXml As String = "")
        Me.ReportFileName = ""
        Me.ReportXML = designXml
        Me.LastReportXML = designXml
        Me.XmlReportModified = False
        Me.LastReportXMLSaved = designXml
        RefreshDesigner()
    End Sub

    ''' <summary>
    ''' Opens a report file from the recent files list.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal filename As String) Implements UtilityLibrary.IMRUClient.OpenMRUFile
        NewFile(IO.File.ReadAllText(filename))
        Me.ReportFileName = filename
        If MRU IsNot Nothing Then MRU.Add(filename)
        RefreshStatus()
    End Sub

    ''' <summary>
    ''' Allows the program to close.
    ''' </summary>
    Public Property AppClose As Boolean = True

    ''' <summary>
    ''' Returns or sets the Reporting object of the report.
    ''' </summary>
    Public Property Reporting As DataReportEngine.Reporting

    ''' <summary>
    ''' un-encrypted version of the Reporting class for use with publishing when saving to a *.lyt file.
    ''' </summary>
    Public Property ReportingCopy As DataReportEngine.Reporting

    ''' <summary>
    ''' Indicates if the publish was ok or not; generally used when publishing reports.
    ''' </summary>
    Public Property PublishOK As Boolean = True

    ''' <summary>
    ''' A flag that indicates if the publish was cancelled.
    ''' </summary>
    Public Property PublishCancel As Boolean = True

    ''' <summary>
    ''' Contains the exception of the last call during a returned state from the server.
    ''' </summary>
    Public Property PublishException As Exception

    ''' <summary>
    ''' Lists the file extensions
    ''' </summary>
    Public Property FileExtensions As String

    ''' <summary>
    ''' Returns or sets the EventSink object for this report.
    ''' </summary>
    Public WithEvents EventSink As DataReportEngine.EventSink

    ''' <summary>
    ''' Returns or sets the HTML DataRepot Viewer control.
    ''' </summary>
    Public WithEvents DRSReportViewer As HTMLDataReportViewer

    ''' <summary>
    ''' Used to define the collection screens within the workspace.
    ''' </summary>
    Public WithEvents ScreenCollectionEditor As UtilityLibrary.ScreenCollectionEditor


    ''' <summary>
    ''' Assigning a new engine object here detaches this form's Handles-based handlers from the
    ''' previous object and attaches them to the new one. Setting it to Nothing leaves them
    ''' unattached.
    ''' </summary>
    Private WithEvents BaseEventSink As UtilityLibrary.EngineClassBase

End Class
End Namespace
