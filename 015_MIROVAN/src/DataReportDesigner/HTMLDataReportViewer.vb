' Displays a DataTable as an HTML report in a browser control and can save that HTML or open it
' externally. Data enters through LoadData or BuildReport, is turned into HTML by a new
' HTMLReportBuilder, and reaches the browser through LoadContent. ShowWait brackets each build: it
' is set before work starts and cleared by LoadContent or ShowError, raising ShowWaitChange when
' the indicator's visibility changes.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.IO
Imports System.Threading


Namespace DataReportDesigner
<System.Drawing.ToolboxBitmap(GetType(HTMLDataReportViewer), "LoansReport.ToolboxBitmap")>
Public Class HTMLDataReportViewer
    Inherits DataAssetDesigner.HTMLReportBase

    Private Const m_Validate As Boolean = True
    Private m_HasChanges As Boolean
    Private mDataTable As DataTable
    Private mCurrentFileName As String
    Public Event ShowWaitChange(aShowWait As Boolean)
    Private mTableRow As MIROVAN.DataReportEngine.TableRow

    Public ReadOnly Property HTMLContent As String
        Get

        End Get
    End Property
    Property DataTable As DataTable
        Get
            Return mDataTable
        End Get
        Set(value As DataTable)
            mDataTable = value
        End Set
    End Property

    Public Property TableConfig As MIROVAN.DataReportEngine.TableRow
        Get
            Return mTableRow
        End Get
        Set(value As MIROVAN.DataReportEngine.TableRow)
            mTableRow = value
        End Set
    End Property

    Public Property ShowWait As Boolean
        Get
            Return WaitDial.Visible
        End Get
        Set(ByVal value As Boolean)
            Dim OldValue As Boolean = ShowWait
            WaitDial.Visible = value
            ' The value is read back after assignment, so the event fires only when the visibility
            ' really changes; setting True twice raises it once.
            If ShowWait <> OldValue Then
                RaiseEvent ShowWaitChange(ShowWait)
            End If
        End Set
    End Property

    Public Sub InitProperties()
        m_HasChanges = False
    End Sub

    Private Sub UcHTML_CommandCreatingMenu(sender As Object, e As EventArgs)
    End Sub

    Public Sub SizeControl()
        Me.Size = New Size(100, 100)
    End Sub

    Private Sub UcHTML_NavigateError(sender As Object, e As EventArgs)
    End Sub

    Private Sub UcHTML_NavigateComplete(sender As Object, e As EventArgs)
    End Sub

    Public Overridable Sub ApplyChanges()
        If m_HasChanges Then
            InitProperties()
        End If

    End Sub

    Private Sub OnValueChanged()
    End Sub

    Public Function IsValidated() As Boolean
        'Validate Report
        Return True
    End Function

    Public Overrides Sub Clear()

        MyBase.Clear()
    End Sub

    Public Sub LoadTextView(aString As String)

    End Sub

    Public Sub LoadContent(ByVal aContent As String, Optional aUseOffLineCache As Boolean = True)
        ShowWait = False
        LoadFromString(aContent)
        SetEditMode(False)

    End Sub

    Public Sub LoadFile(aFile As String)
        ' New Uri needs an absolute path or URI; a relative path throws UriFormatException, which
        ' is not caught here.
        BrowserCtl.Url = New Uri(aFile)

    End Sub

    Public Sub LoadData(Optional aData As DataTable = Nothing)
        ' Storing Nothing is allowed; BuildReport then returns at once and the displayed report
        ' stays as it was.
        DataTable = aData

        BuildReport(DataTable)


    End Sub


    Public Sub BuildReport(ByVal aFile As String)
        Try
            ShowWait = True
            Dim str As String = New MIROVAN.DataReportEngine.HTMLReportBuilder().GetFileContent(aFile)
            ShowWait = False
            LoadContent(str, False)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Public Sub BuildReport(aData As DataTable)
        If aData Is Nothing Then Exit Sub
        Try
            ShowWait = True
#If DEBUG Then
            LoadContent(GetHTMLReport(aData))
#Else
            ' Release builds generate the HTML on a worker thread so the UI stays responsive while
            ' the wait indicator shows.
            Dim t As Thread = New Thread(Sub()
                                             Try
                                                 Dim html As String = GetHTMLReport(aData)
                                                 ' Control members must be used on the thread that
                                                 ' owns the control, so the result is posted back
                                                 ' with BeginInvoke; LoadContent then hides the wait
                                                 ' indicator.
                                                 Me.BeginInvoke(New Action(Sub() LoadContent(html)))
                                             Catch ex As Exception
                                                 ' Worker failures never reach the outer Catch, so
                                                 ' they are posted to the UI thread, where ShowError
                                                 ' also clears the wait indicator.
                                                 Me.BeginInvoke(New Action(Sub() ShowError(ex)))
                                             End Try
                                         End Sub)
            t.Start()
#End If
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Public Function GetHTMLReport(Optional ByVal CompactStyle As Boolean = True, Optional ByVal HorizontalAlign As MIROVAN.DataReportEngine.TableRow.HAlign = MIROVAN.DataReportEngine.TableRow.HAlign.Center) As String
        Return GetHTMLReport(DataTable, CompactStyle, HorizontalAlign)

    End Function

    Public Function GetHTMLReport(aData As DataTable, Optional ByVal CompactStyle As Boolean = True, Optional ByVal HorizontalAlign As MIROVAN.DataReportEngine.TableRow.HAlign = MIROVAN.DataReportEngine.TableRow.HAlign.Center) As String
        If aData Is Nothing Then Exit Function

        Return New MIROVAN.DataReportEngine.HTMLReportBuilder().GetHTMLReport(aData, True, HorizontalAlign)


    End Function


    Public Function SaveContent(ByVal aFile As String) As Boolean
        Try
            ' Writes the browser's current DocumentText, not a fresh rendering of DataTable.
            IO.File.WriteAllText(aFile, BrowserCtl.DocumentText)
            Return True
        Catch ex As Exception
            ' After the error is shown the function falls through and returns the default False,
            ' which stops OpenInWord from launching anything.
            ShowError(ex)
        End Try

    End Function

    Public Sub OpenInWord(Optional ByVal aFile As String = "")
        Dim Path As String = aFile
        'Export to Word and open it in Microsoft Word
        If String.IsNullOrEmpty(Path) AndAlso System.IO.Directory.Exists(AppFolders.WorkingFolder) Then
            ' The folder name is concatenated directly, so WorkingFolder must end with a path
            ' separator.
            Path = AppFolders.WorkingFolder & "Report.htm"
            If System.IO.File.Exists(Path) Then Path = GetUniqueCopy(Path)
        End If

        ' If no path was given and the working folder is missing, Path stays empty, WriteAllText
        ' throws, and nothing is launched.
        If SaveContent(Path) Then MIROVAN.Toolkit.RunExternal(Path)
    End Sub

    Public Function Search(ByVal aSearchText As String, ByVal aMatchCase As Boolean, ByVal aSearchSelection As Boolean, ByVal aDirection As Boolean) As Boolean
    End Function

    Public Sub ShowError(Optional ex As Exception = Nothing)
        ' Both overloads clear the wait indicator first so it does not stay visible over the error
        ' message.
        ShowWait = False
        Toolkit.ShowError("Error During Report Creation", ex)
    End Sub

    Public Sub ShowError(ByVal aMessage As String, ex As Exception)
        ShowWait = False
        Toolkit.ShowError(aMessage, ex)
    End Sub
End Class
End Namespace
