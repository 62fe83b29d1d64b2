' Lets the user pick two files, choose a comparison level with three radio buttons, and compare
' them with the utility library's TextDifference, showing the report in a message box. On load the
' form restores the previous paths and level from My.Settings. The compare button saves them back
' before diffing. File1, File2 and DiffLevel are filled only after both paths pass an existence
' check, and the dialog result is then set to OK, so callers can read them after the form closes.
Imports System.IO
Imports MIROVAN.UtilityLibrary
Imports i00SpellCheck

<System.ComponentModel.LicenseProvider(GetType(cLic))> _
Public Class TextComparerFilesForm

    ''' <summary>
    ''' Appended after a pipe to the dialog filter, so it must hold description|pattern pairs such
    ''' as "Text|*.txt".
    ''' </summary>
    Private mlFileExtensions As String

    Public Property FileExtensions() As String
        Get
            Return Me.mlFileExtensions
        End Get
        Set(ByVal Value As String)
            Me.mlFileExtensions = Value
        End Set
    End Property


    Private moFile1 As String
    Public Property File1() As String
        Get
            Return Me.moFile1
        End Get
        Set(ByVal Value As String)
            Me.moFile1 = Value
        End Set
    End Property

    Private moFile2 As String
    Public Property File2() As String
        Get
            Return Me.moFile2
        End Get
        Set(ByVal Value As String)
            Me.moFile2 = Value
        End Set
    End Property

    Private moDiffLevel As DiffLevel
    ''' <summary>
    ''' Filled from the radio buttons on compare. If none is checked, it keeps its previous value.
    ''' </summary>
    Public Property DiffLevel() As DiffLevel
        Get
            Return Me.moDiffLevel
        End Get
        Set(ByVal Value As DiffLevel)
            Me.moDiffLevel = Value
        End Set
    End Property

    Private Sub btnFile1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile1.Click

        Dim loOpenDlg As New OpenFileDialog
        loOpenDlg.Filter = "Folder|%no_file_types%" & "|" & Me.mlFileExtensions
        loOpenDlg.Title = "Select file for comparer"

        If loOpenDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtFile1.Text = loOpenDlg.FileName
        End If
    End Sub

    Private Sub btnFile2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile2.Click

        Dim loOpenDlg As New OpenFileDialog
        loOpenDlg.Filter = "Folder|%no_file_types%" & "|" & Me.mlFileExtensions
        loOpenDlg.Title = "Select file for comparer"

        If loOpenDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.txtFile2.Text = loOpenDlg.FileName
        End If
    End Sub

    ''' <summary>
    ''' The three level settings store the Fast, Medium and Slow button states in that order, so
    ''' LoadData can re-check the same button.
    ''' </summary>
    Public Sub SaveData()

        My.Settings.FormState_TextComparer_File1 = Me.txtFile1.Text
        My.Settings.FormState_TextComparer_File2 = Me.txtFile2.Text
        My.Settings.FormState_TextComparer_File1_Level = Me.rbFast.Checked
        My.Settings.FormState_TextComparer_File2_Level = Me.rbMedium.Checked
        My.Settings.FormState_TextComparer_File3_Level = Me.rbSlow.Checked
    End Sub

    Private Sub btnCompare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompare.Click

        ' Returning early leaves DialogResult unset, so a modally shown form stays open for the
        ' user to correct the path.
        If File.Exists(Me.txtFile1.Text) = False Then
            MessageBox.Show("The selected file for Compare 1 does not exist.", "Text Comparer", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return
        End If

        If File.Exists(Me.txtFile2.Text) = False Then
            MessageBox.Show("The selected file for Compare 2 does not exist.", "Text Comparer", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Return
        End If

        Me.File1 = Me.txtFile1.Text
        Me.File2 = Me.txtFile2.Text

        If Me.rbFast.Checked = True Then
            Me.DiffLevel = DiffLevel.FastImperfect
        ElseIf Me.rbMedium.Checked = True Then
            Me.DiffLevel = DiffLevel.Medium
        ElseIf Me.rbSlow.Checked = True Then
            Me.DiffLevel = DiffLevel.SlowPerfect
        End If

        ' Saved before the diff runs, so the chosen paths and level persist even if the comparison
        ' throws.
        Me.SaveData()

        ' The differences, line by line, through the utility library's text diff.
        Dim loDiff As New TextDifference()
        loDiff.Compare(New TextFile(Me.File1), New TextFile(Me.File2), Me.DiffLevel)
        ' The report lines are joined with CRLF into a single message box text.
        MessageBox.Show(String.Join(vbCrLf, loDiff.DiffReport().ToArray()), "Text Comparer", MessageBoxButtons.OK, MessageBoxIcon.Information)

        ' Setting a result closes a form shown with ShowDialog and signals that File1, File2 and
        ' DiffLevel are ready.
        Me.DialogResult = Windows.Forms.DialogResult.OK


    End Sub

    ''' <summary>
    ''' Only buttons whose setting is True get checked and none are unchecked, so when all three
    ''' settings are False the designer's default selection remains.
    ''' </summary>
    Public Sub LoadData()

        Me.txtFile1.Text = My.Settings.FormState_TextComparer_File1
        Me.txtFile2.Text = My.Settings.FormState_TextComparer_File2

        If My.Settings.FormState_TextComparer_File1_Level = True Then
            Me.rbFast.Checked = True
        End If

        If My.Settings.FormState_TextComparer_File2_Level = True Then
            Me.rbMedium.Checked = True
        End If

        If My.Settings.FormState_TextComparer_File3_Level = True Then
            Me.rbSlow.Checked = True
        End If


    End Sub

    Private Sub SetMetrics()

        CenterFormInContainer(Me)


    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

        ' Cancel closes a modal form without filling File1, File2 or DiffLevel.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel


    End Sub

    Private Sub TextComparerFilesForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' The title is set before the saved state is restored into the controls.
        Me.Text = ISetupBase.AppShortName
        Me.LoadData()

    End Sub
End Class
