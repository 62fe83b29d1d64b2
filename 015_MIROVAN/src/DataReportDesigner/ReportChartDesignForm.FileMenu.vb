Imports MIROVAN.UtilityLibrary

Namespace DataReportDesigner
Partial Public Class ReportChartDesignForm
    Inherits Form
    Implements IMRUClient

    ''' <summary>
    ''' Starts a new chart from the given design XML (an empty one when none is given).
    ''' </summary>
    Public Sub NewFile(Optional ByVal designXml As String = "")
        ' The file name and its status label are cleared before loading, so the new chart has no
        ' file until a caller such as OpenMRUFile sets one afterwards.
        m_ChartFileName = ""
        FileNameStatusLabel.Text = ""
        LoadData(designXml)
        ' Reset after LoadData, so whatever LoadData does to the flag, a freshly loaded chart
        ' starts out unchanged.
        m_IsDirty = False
    End Sub

    ''' <summary>
    ''' Opens a chart design file from the recent files list.
    ''' </summary>
    Public Sub OpenMRUFile(ByVal filename As String) Implements IMRUClient.OpenMRUFile
        ' If the file cannot be read, ReadAllText throws before anything is loaded, so the current
        ' chart and its file name stay as they were.
        NewFile(IO.File.ReadAllText(filename))
        ' This must follow the NewFile call, because NewFile blanks the file name and label.
        m_ChartFileName = filename
        FileNameStatusLabel.Text = filename
    End Sub

    ''' <summary>
    ''' Exit, OK and Cancel all just close the form; this handler does nothing different for OK and
    ''' Cancel.
    ''' </summary>
    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileExit.Click, ExitToolStripButton.Click, btnOK.Click, btnCancel.Click
        Me.Close()
    End Sub

    Private Sub mnuFileNewChart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileNewChart.Click, NewToolStripButton.Click
        ' With no argument, NewFile passes an empty string to LoadData.
        NewFile()
    End Sub

    Private Sub mnuFileOpenChart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileOpenChart.Click, OpenToolStripButton.Click
        ImportData()
    End Sub

    Private Sub mnuFileSaveChartAs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuFileSaveChartAs.Click
        ExportData()
    End Sub



    Private Sub ToolButton1_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ToolButton2_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


    Private Sub SaveChartButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


    Private Sub ToolButton3_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


    Private Sub ExpandTablesButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ToolButton4_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub


    Private Sub ToolButton5_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub ResetPercent()

    End Sub

    Private Sub RefreshChartButton_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub




End Class
End Namespace
