Imports MIROVAN.DataReportEngine
Imports System.IO
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.EnhControls
Imports MIROVAN.DataEngine
Imports MIROVAN.DataAssetEngine
Imports System.ComponentModel
Imports System.Drawing.Design
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel
Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.DataURIHelper
Imports MIROVAN.DataReportEngine.Report

Partial Public Class HTMLDataReportViewer
    Inherits HTMLReportBase


#Region "Properties"

    Public ReadOnly Property HTMLContent As String
        Get
            ' Reads the editor's current text, so any user edits are included along with the last
            ' built report.
            Return Me.HTMLEditor.Text
        End Get

    End Property


    Private m_Data As DataTable
    Public Property DataTable As DataTable
        Get
            Return m_Data
        End Get
        Set(ByVal value As DataTable)
            m_Data = value
        End Set
    End Property

    Private m_Config As TableRow
    Public Property TableConfig As MIROVAN.DataReportEngine.TableRow
        Get
            Return m_Config
        End Get
        Set(ByVal value As MIROVAN.DataReportEngine.TableRow)
            m_Config = value
        End Set
    End Property


    Private m_ShowWait As Boolean = True
    Public Property ShowWait As Boolean
        Get
            Return m_ShowWait
        End Get
        Set(ByVal value As Boolean)
            m_ShowWait = value
        End Set
    End Property

    Public Event ShowWaitChange(ByVal source As Object, ByVal e As ShowWaitChangeEventArgs)

#End Region



#Region "Methods"

    Public Sub InitProperties()

    End Sub


#Region "Form Events"

    Private Sub tsBtnApply_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ApplyChanges()

    End Sub


    Public Sub SizeControl() Handles MyBase.Resize


    End Sub

    Private Sub tsBtnRemoveData_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Clear()
    End Sub

    Private Sub tsBtnRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        ApplyChanges()
    End Sub

#End Region

    Public Overridable Sub ApplyChanges()
        ' Both the Apply and Refresh buttons route through here, so an override changes both.
        Call BuildReport(m_Data)

    End Sub



    Private Sub IncreaseFontSize()

    End Sub


    Public Function IsValidated() As Boolean

        Return True
    End Function


    Public Overrides Sub Clear()

        Call Reset()

    End Sub

    Public Sub LoadTextView(ByVal filename As String)

        'change to text view then load the file
        Me.DesignerMode = DesignerMode.ContentEditor
        Call LoadFile(filename)

    End Sub
    Public Sub LoadContent(ByVal HTMLCode As String, Optional ByVal EnableSpellCheck As Boolean = True)

        Call LoadHTML(HTMLCode)
        Me.HTMLEditor.EnableSpellCheck = EnableSpellCheck

    End Sub

    Public Sub LoadFile(ByVal filename As String)

        ' Unlike LoadContent, this resets the viewer before loading.
        Reset()
        Call LoadHTML(filename)

    End Sub

    Public Sub LoadData(Optional ByVal data As DataTable = Nothing)

    End Sub

    Public Sub BuildReport(ByVal filename As String)

        Dim strHTML As String
        Dim dtFile As DataTable

        Reset()
        ' The file is read here only for the plain report; with a row config the builder is given
        ' the file name instead.
        dtFile = DataConnect1.GetData(filename)

        'If the TableConfig object is blank then just build this datatable as an HTML report
        If IsNothing(m_Config) Then
            strHTML = ReportBuilder1.CreatePlainHTMLReport(dtFile)
            Call LoadHTML(strHTML)
            Exit Sub
        End If

        'If a report builder object has been supplied then only change those options
        'that have been specified
        Call ReportBuilder1.CreateHTMLFromTable(filename, m_Config)

    End Sub

    Public Sub BuildReport(ByVal data As DataTable)
        'Builds a report based on the passed datatable and the current row config

        Dim strHTML As String

        ' Clear() also calls Reset, so every rebuild starts the same way a clear does.
        Reset()

        'If the TableConfig object is blank then just build this datatable as a basic HTML report
        If IsNothing(m_Config) Then
            strHTML = ReportBuilder1.CreatePlainHTMLReport(data)
            Call LoadHTML(strHTML)
            Exit Sub
        End If

        'If a report builder object has been supplied then only change those options
        'that have been specified
        Call ReportBuilder1.CreateHTMLFromTable(data, m_Config)

    End Sub


    ''' <summary>
    ''' No data is passed in, so this returns whatever the builder currently holds.
    ''' </summary>
    Public Function GetHTMLReport(Optional ByVal addPageBreaks As Boolean = True, Optional ByVal bg As MIROVAN.DataReportEngine.TableRow.HAlign = MIROVAN.DataReportEngine.TableRow.HAlign.Right_Justify) As String
        'Builds a report based on the passed datatable and the current row config

        Return ReportBuilder1.GetXMLReport(addPageBreaks, bg)

    End Function

    ''' <summary>
    ''' Unlike BuildReport, this overload neither resets nor loads the editor; it only returns the
    ''' markup.
    ''' </summary>
    Public Function GetHTMLReport(ByVal data As DataTable, Optional ByVal addPageBreaks As Boolean = True, Optional ByVal bg As MIROVAN.DataReportEngine.TableRow.HAlign = MIROVAN.DataReportEngine.TableRow.HAlign.Right_Justify) As String
        'Builds a report based on the passed datatable and the current row config

        Dim strHTML As String

        'If the TableConfig object is blank then just build this datatable as a basic HTML report
        If IsNothing(m_Config) Then
            strHTML = ReportBuilder1.CreatePlainHTMLReport(data)
            Return strHTML
        End If

        'If a report builder object has been supplied then only change those options
        'that have been specified
        strHTML = ReportBuilder1.CreateXMLFromTable(data, m_Config)
        Return strHTML

    End Function

    Public Function SaveContent(ByVal filename As String) As Boolean

        Call SaveAsHTMLFile(filename)
        ' True means only that no exception was raised; a failed save surfaces as an exception,
        ' never as False.
        Return True

    End Function


    Public Sub OpenInWord(Optional ByVal filename As String = "")

        Call LoadInWord()

    End Sub


    Public Function Search(ByVal s As String, ByVal bMatchCase As Boolean, ByVal bWholeWord As Boolean, ByVal bBackwards As Boolean) As Boolean

        Me.HTMLEditor.Search(s, bMatchCase, bWholeWord, bBackwards)

        ' Returns True whether or not a match was found; the editor's result is not passed on.
        Return True

    End Function


    ''' <summary>
    ''' Shows an error message and an optional exception
    ''' </summary>
    ''' <param name="oEx">An optional exception to display</param>
    ''' <remarks></remarks>
    Public Sub ShowError(Optional ByVal oEx As Exception = Nothing)

        ' Without an exception, only a general error message is shown.
        If IsNothing(oEx) Then
            MessageBox.Show("An error has occurred.", "Error Information")
            Exit Sub
        End If

        ' Example layout: "Error : Object reference not set..." on the first line, then the stack
        ' trace on the following lines.
        Dim strStackTrace As String = "Error " & ": " & oEx.Message & vbNewLine & oEx.StackTrace
        MessageBox.Show(strStackTrace, "Error Information")

    End Sub

    Public Sub ShowError(ByVal description As String, ByVal oEx As Exception)

        ' oEx must not be Nothing, because its Message and Source are read directly.
        MessageBox.Show(description & ": " & oEx.Message & " < " & oEx.Source & " >", "Error Information")

    End Sub


#End Region

End Class
