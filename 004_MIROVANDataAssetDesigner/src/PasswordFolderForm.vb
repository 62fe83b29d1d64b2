Imports MIROVAN.PasswordVault

Public Class PasswordFolderForm

    ' used to declare risk or no risk to user if changes are not saved 
    Private mIsDirty As Boolean

    'saved state of isdirty
    Private mSavedIsDirty As Boolean

    'saved state of isnew for restore purposes
    Private mSavedIsNew As Boolean

    Private mRestorePending As Boolean

    Private mFolder As MIROVAN.PasswordVault.DataPasswordFolder

    Shared Sub New()
        ' Checked once per type, before the first instance is created; without a valid license the
        ' type can't be used.
        System.ComponentModel.LicenseManager.Validate(GetType(PasswordFolderForm))
    End Sub

    Public Property IsCopy As Boolean = True

    Public Property Folder As DataPasswordFolder
        Get
            Return mFolder
        End Get
        Set(value As DataPasswordFolder)
            mFolder = value

            ' Filling the boxes raises their TextChanged handlers, which write the texts back; the
            ' form stays clean until the user edits. A null folder leaves the boxes as they are.
            If mFolder IsNot Nothing Then
                Me.txtName.Text = mFolder.Name
                Me.txtDesription.Text = mFolder.Description
                Me.txtNotes.Text = mFolder.Notes
                mIsDirty = False

            End If



        End Set
    End Property

    Public WriteOnly Property IsDirty As Boolean
        Set(value As Boolean)

            mIsDirty = value
            cmdOK.Enabled = True

        End Set
    End Property

    Public Property IsNew As Boolean = True


    Private Sub tabDetails_MouseEnter(sender As Object, e As System.EventArgs) Handles tabDetails.MouseEnter
        Me.tabDetails.Focus()
    End Sub

    Private Sub PasswordFolderForm_MouseEnter(sender As Object, e As System.EventArgs) Handles MyBase.MouseEnter
        Me.Focus()

    End Sub

    Private Sub PasswordFolderForm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing


        ' if form closing with dialog cancel, then request confirmation on closeing 
        ' because of possible data loss 

        If ((Me.DialogResult = Windows.Forms.DialogResult.Cancel) OrElse (Me.DialogResult = Windows.Forms.DialogResult.No)) AndAlso (mIsDirty = True) Then

            Dim result As DialogResult = MessageBox.Show("This data model has unsaved changes. To save them click [Yes]. Otherwise click [No] to abandon changes.", "Unsaved changes", MessageBoxButtons.YesNoCancel)

            If result = Windows.Forms.DialogResult.Yes Then

                ' commit an OK and save changes 
                ' Yes lets this close go ahead with the result set to OK; a folder OK would refuse
                ' (no name) keeps the dialog open.
                e.Cancel = Not ValidatedFolderForSave()
                Me.DialogResult = If(e.Cancel, Windows.Forms.DialogResult.None, Windows.Forms.DialogResult.OK)

            ElseIf result = Windows.Forms.DialogResult.No Then
                ' manually generate a cancel
                e.Cancel = False

            ElseIf result = Windows.Forms.DialogResult.Cancel Then
                e.Cancel = True
                ' Resetting to None keeps the dialog open, and a later close is not read as this
                ' cancel.
                Me.DialogResult = Windows.Forms.DialogResult.None

            End If

        End If

    End Sub

    ''' <summary>
    ''' Takes a snapshot of the dirty and new state at Load; Shown puts it back, so changes made
    ''' while the form loads are undone.
    ''' </summary>
    Private Sub RestoreIsDirty(sender As Object, e As System.EventArgs) Handles Me.Load

        mSavedIsDirty = mIsDirty
        mSavedIsNew = IsNew

        mRestorePending = True

    End Sub

    Private Sub RestoreViewerAfterCancel(sender As Object, e As System.EventArgs) Handles Me.Shown

        If mRestorePending = True Then

            mIsDirty = mSavedIsDirty
            IsNew = mSavedIsNew

        End If

        mRestorePending = False

    End Sub


    Private Sub ShowWizard()

    End Sub

    Private Sub HelpWizard(sender As Object, e As System.EventArgs)

    End Sub


    Private Sub InitRibbonGroups()

    End Sub

    Private Sub InitUIResources()

    End Sub

    Private Sub DataModelDesigner_DragDrop(sender As Object, e As System.EventArgs) Handles MyBase.DragDrop

    End Sub

    Private Sub DataModelDesigner_DragEnter(sender As Object, e As System.EventArgs) Handles MyBase.DragEnter

    End Sub

    Private Sub DesignManagerForm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        ' OK stays disabled until an edit or the IsDirty setter enables it.
        cmdOK.Enabled = False

    End Sub

    Private Function ValidatedFolderForSave() As Boolean
        If mFolder IsNot Nothing AndAlso String.IsNullOrWhiteSpace(mFolder.Name) = False Then Return True
        MessageBox.Show("A folder needs a name.", Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return False
    End Function

    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click

        ' The folder keeps what was typed; OK closes the dialog without the unsaved-changes question.
        If ValidatedFolderForSave() Then
            mIsDirty = False
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub txtName_TextChanged_1(sender As Object, e As EventArgs) Handles txtName.TextChanged

        ' Folder must be set before the user types here. A cleared name is kept, and OK refuses it.
        mFolder.Name = txtName.Text
        mIsDirty = True
        cmdOK.Enabled = True

    End Sub

    Private Sub txtDesription_TextChanged(sender As Object, e As EventArgs) Handles txtDesription.TextChanged

        mFolder.Description = txtDesription.Text
        mIsDirty = True
        cmdOK.Enabled = True

    End Sub

    Private Sub txtNotes_TextChanged(sender As Object, e As EventArgs) Handles txtNotes.TextChanged

        mFolder.Notes = txtNotes.Text
        mIsDirty = True
        cmdOK.Enabled = True

    End Sub

    Private Sub btnNotes_Click(sender As Object, e As EventArgs) Handles btnNotes.Click

    End Sub

End Class
