Imports System.Text.RegularExpressions
Imports ICSharpCode.TextEditor

Public Class frmFindText
    Private mvap_SearchText As String
    Private mvap_SearchIndex As Integer
    Private mvap_RegEx As Regex
    Private mvap_SearchMark As Integer
    Private mvap_ReplaceMethod As Boolean
    ''' <summary>
    ''' This must be set before any search, replace or SelectText call.
    ''' </summary>
    Private mvap_Searcher As TextEditorControl
    Public Property ReplaceText As Boolean

    Public Property TextEditor As TextEditorControl
        Get
            Return mvap_Searcher
        End Get
        Set(value As TextEditorControl)
            mvap_Searcher = value
        End Set
    End Property

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mvap_SearchText = ""
        mvap_SearchIndex = 0
        mvap_ReplaceMethod = False
    End Sub
    Public Sub New(ByVal Searchtext As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        mvap_SearchText = Searchtext
        mvap_SearchIndex = 0
    End Sub
    Public Sub New(ByVal Replace As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mvap_SearchText = ""
        mvap_SearchIndex = 0
        ' Load reads ReplaceText to choose the title and to show the replace buttons, so it must
        ' be set before the form is shown.
        ReplaceText = Replace ' = true Replace Dialog box
    End Sub

    Private Sub CreateRegex()
        ' The search text (the find box's) is escaped so it matches literally.
        mvap_SearchText = Me.cboWord.Text
        Dim pattern As String = Regex.Escape(mvap_SearchText)
        If chbMatchWholeWord.Checked Then
            pattern = "\b" & pattern & "\b"
        End If

        Dim options As RegexOptions = RegexOptions.None
        If Not chbMatchCase.Checked Then
            options = options Or RegexOptions.IgnoreCase
        End If

        mvap_RegEx = New Regex(pattern, options)
    End Sub

    Property SearchItems As Object()
        Get
            ' An empty list returns Nothing, not an empty array.
            If cboWord.Items.Count > 0 Then
                Dim objarr(cboWord.Items.Count - 1) As Object

                cboWord.Items.CopyTo(objarr, 0)
                Return objarr
            Else
                Return Nothing
            End If
        End Get
        Set(value As Object())
            ' Assigning Nothing leaves the list empty.
            cboWord.Items.Clear()
            If value IsNot Nothing Then
                cboWord.Items.AddRange(value)
            End If
        End Set
    End Property

    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        Me.DialogResult = DialogResult.Cancel
        ' Hide keeps this instance and its cboWord items for reuse.
        mvap_SearchIndex = 0
        Me.Hide()
    End Sub

    Private Sub FindText_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If ReplaceText Then
            Me.Text = "Find and Replace"
        Else
            Me.Text = "Find"
        End If
        btnReplace.Visible = ReplaceText
        btnReplaceAll.Visible = ReplaceText
        Label2.Visible = ReplaceText
        txtReplacewith.Visible = ReplaceText
    End Sub

    Private Sub btn_FindNext_Click(sender As Object, e As EventArgs) Handles btn_FindNext.Click
        ' The branch depends on the title set in Load, so the two must stay in step.
        If Me.Text = "Find and Replace" Then
            ' In Find and Replace mode, only the first press reads cboWord and builds the regex.
            ' Later presses reuse it.
            If Not mvap_ReplaceMethod Then
                mvap_ReplaceMethod = True

                Me.CreateRegex()
                ' A zero-length selection at offset 0 puts the caret at the start of the document.
                Me.SelectText(0, 0)
                Me.FindNext(Me.mvap_RegEx)
            Else
                Me.FindNext()
            End If

        Else
            mvap_ReplaceMethod = True

            Me.CreateRegex()
            Me.SelectText(0, 0)
            Me.FindNext(Me.mvap_RegEx)
        End If

    End Sub

    Public Function Find(ByVal Regex As Regex, ByVal Searchmark As Integer) As Integer
        ' Searchmark is the character offset where matching starts.
        Dim currentMatch As Match = Regex.Match(mvap_Searcher.Text, Searchmark)

        If currentMatch IsNot Nothing AndAlso currentMatch.Success Then ' do we have a match?
            SelectText(currentMatch.Index, currentMatch.Length)
            Return currentMatch.Index
        Else
            MessageBox.Show("End of file reached")
            ' -1 means no match from Searchmark to the end of the text.
            Return -1 ' no match
        End If
    End Function

    Public Sub SelectText(ByVal Start As Integer, ByVal Length As Integer)
        Dim startPosition As TextLocation = mvap_Searcher.Document.OffsetToPosition(Start)
        Dim endPosition As TextLocation = mvap_Searcher.Document.OffsetToPosition(Start + Length)
        mvap_Searcher.ActiveTextAreaControl.SelectionManager.SetSelection(startPosition, endPosition)
    End Sub

    Public Sub FindNext(Optional ByVal Regex As Regex = Nothing)
        If Regex IsNot Nothing Then
            mvap_RegEx = Regex
        End If

        ' mvap_RegEx stays Nothing until Find Next, Replace or Replace All builds it.
        If mvap_RegEx Is Nothing Then
            MessageBox.Show("You need to press [Search] First.")
        Else
            ' The next search starts after this match; Replace works at the match found.
            Dim found As Integer = Find(mvap_RegEx, mvap_SearchIndex)
            mvap_SearchMark = Math.Max(found, 0)
            mvap_SearchIndex = found + 1
        End If
    End Sub

    Public Function Replace(ByVal Regex As Regex, ByVal Searchmark As Integer, ByVal ReplaceText As String) As Integer
        Dim currentMatch As Match = Regex.Match(mvap_Searcher.Text, Searchmark)

        If currentMatch IsNot Nothing AndAlso currentMatch.Success Then ' do we have a match?
            SelectText(currentMatch.Index, currentMatch.Length)
            mvap_Searcher.Document.Replace(currentMatch.Index, currentMatch.Length, ReplaceText)
            Return currentMatch.Index
        Else
            MessageBox.Show("End of file reached")
            Return -1 ' no match
        End If
    End Function

    Public Sub ReplaceAll(ByVal Regex As Regex, ByVal ReplaceText As String)
        ' Matches come from a single snapshot of the text. NextMatch walks that snapshot, not the
        ' edited document.
        Dim currentMatch As Match = Regex.Match(mvap_Searcher.Text, 0)
        Dim init As Integer = 0
        Dim offset As Integer = 0

        Do While currentMatch IsNot Nothing AndAlso currentMatch.Success
            SelectText(currentMatch.Index + offset, currentMatch.Length)

            mvap_Searcher.Document.Replace(currentMatch.Index + offset, currentMatch.Length, ReplaceText)

            ' This tracks the shift between snapshot and document offsets. Replacing "cat" with
            ' "tiger" adds 2 per replacement, so a match at snapshot offset 10 is replaced at 12
            ' after one earlier replacement.
            offset += ReplaceText.Length - currentMatch.Length
            init += 1
            currentMatch = currentMatch.NextMatch()
        Loop

        ' init counts replacements, so the message appears only when nothing was replaced.
        If init = 0 Then
            MessageBox.Show("End of file reached")
        End If
    End Sub

    Private Sub btnReplace_Click(sender As Object, e As EventArgs) Handles btnReplace.Click
        ' The pattern is the find box's, built as Find Next builds it; the match replaced is the one the
        ' last Find Next found (the first, before any).
        Me.CreateRegex()
        Replace(mvap_RegEx, mvap_SearchMark, Me.txtReplacewith.Text)
    End Sub


    Private Sub btnReplaceAll_Click(sender As Object, e As EventArgs) Handles btnReplaceAll.Click
        Me.CreateRegex()
        ReplaceAll(mvap_RegEx, Me.txtReplacewith.Text)
    End Sub


End Class
