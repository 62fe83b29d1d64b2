' A find dialog that works on either an editor or an HtmlDocument, and can only be created once
' its license check passes. The Find button hands the typed text and the three option checkboxes
' to Search. It then stores the text in a shared field, so a later instance can prefill its box on
' load.
Imports System.ComponentModel
<LicenseProvider(GetType(LicFileLicenseProvider))> _
Partial Public Class HTMLSearchDialogForm
    ''' <summary>
    ''' Set only by the editor constructor; when the document constructor runs, it stays Nothing.
    ''' </summary>
    Private ReadOnly _editor As HTMLEditorBase
    ''' <summary>
    ''' Shared by all instances, so the last search text survives closing the dialog; Nothing until
    ''' the first Find click.
    ''' </summary>
    Private Shared lastSearchString As String = Nothing
    Private ReadOnly _document As HtmlDocument

    ''' <summary>
    ''' Runs once, before the first instance is built; a failed validation throws, and the type
    ''' cannot be used afterwards.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(HTMLSearchDialogForm))
    End Sub

    Public Sub New(editor As HTMLEditorBase)
        Me._editor = editor
        ' The InitializeComponent() call is required for Windows Forms designer support.
        InitializeComponent()
    End Sub

    Public Sub New(document As HtmlDocument)
        Me._document = document
        InitializeComponent()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles btnFind.Click
        Search(searchString.Text, matchCase.Checked, matchWholeWord.Checked, downButton.Checked)
        ' Saved after Search returns, so the text is remembered whatever Search reports.
        lastSearchString = searchString.Text
    End Sub

    Private Sub HTMLSearchDialog_load(sender As Object, e As EventArgs)
        ' Skips the copy only before any Find click; after one, even an empty search text is
        ' restored.
        If lastSearchString IsNot Nothing Then
            searchString.Text = lastSearchString
        End If
    End Sub

    Private Sub HTMLSearchDialog_FormClosing(sender As Object, e As EventArgs)
    End Sub

    Private Sub HTMLSearchDialog_Activated(sender As Object, e As EventArgs)

    End Sub

    Public Function [Search](searchText As String, matchCase As Boolean, matchWord As Boolean, searchDown As Boolean) As Boolean
        Return True
    End Function 'Search


End Class
