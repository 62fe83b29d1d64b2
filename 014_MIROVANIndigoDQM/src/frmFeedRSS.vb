' A dialog for editing an RSS feed item's name, description, URL, user and password. LoadData
' fills the text boxes and image from FeedItem and keeps the bound instance in gFeedItem; OK
' writes the text boxes back into FeedItem. The properties buttons open or reuse a frmXMLViewer
' tagged with FormPurpose "frmFeedRSS" over the same item. When this form regains focus, it
' reloads its fields if that viewer is editing the same instance. LoadData must run before OK or
' GotFocus can react to gFeedItem.
Imports MIROVAN.RSSFeedEngine
Public Class frmFeedRSS
    ' Form Specific Variables
    Public Property IsCopy As Boolean = True
    Public Property FeedItem() As RSSFeedEngine.FeedRSS
    Public Property IsNew() As Boolean = True
    Private IsFormClosing As Boolean = False
    Private HasUnsavedChanges As Boolean = False
    Private IsDataLoaded As Boolean
    ''' <summary>
    ''' The instance LoadData last bound; GotFocus matches the viewer's object against it by
    ''' reference.
    ''' </summary>
    Private gFeedItem As FeedRSS

    ''' <summary>
    ''' Setting DialogResult closes the form when it is shown modally; a modeless form stays open.
    ''' </summary>
    Private Sub cmdOK_Click(sender As Object, e As EventArgs) Handles cmdOK.Click
        If Me.FeedItem IsNot Nothing Then
            Me.FeedItem.Name = Me.txtName.Text
            Me.FeedItem.Description = Me.txtDescription.Text
            Me.FeedItem.URL = Me.txtURL.Text
            Me.FeedItem.User = Me.txtUser.Text
            Me.FeedItem.Password = Me.txtPassword.Text
            ' The change is flagged only once LoadData has bound an item.
            If Me.gFeedItem IsNot Nothing Then Me.HasUnsavedChanges = True
        End If

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The first close request of a modeless form only hides it and cancels; IsFormClosing then
    ''' lets the next close request dispose it. A modal one closes, so that its owner is enabled again.
    ''' </summary>
    Private Sub frmFeedRSS_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.IsFormClosing = False AndAlso Not Me.Modal Then
            Me.IsFormClosing = True
            Me.Hide()
            e.Cancel = True
        Else
            ' let the form close
        End If
    End Sub

    ''' <summary>
    ''' Reloads the text boxes so that edits made in the viewer's property grid show here, and
    ''' restores the window from a docked or minimized state.
    ''' </summary>
    Private Sub frmFeedRSS_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        Dim datFeedItemViewer As frmXMLViewer = Nothing
        For Each datOpenForm As System.Windows.Forms.Form In GetOpenForms()
            If datOpenForm.GetType Is GetType(frmXMLViewer) Then
                Select Case DirectCast(datOpenForm, frmXMLViewer).FormPurpose
                    Case "frmFeedRSS"
                        datFeedItemViewer = datOpenForm
                        Dim tmpFeedObject = DirectCast(datOpenForm, frmXMLViewer).ObjectForEditCopy

                        If tmpFeedObject Is Nothing = False Then
                            ' Is compares references, so a different object with equal values does
                            ' not trigger a reload.
                            If tmpFeedObject Is Me.gFeedItem Then
                                Me.WindowState = FormWindowState.Normal

                                Me.Dock = DockStyle.None
                                Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
                                Me.LoadData()
                                Me.HasUnsavedChanges = True
                            End If
                        End If
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Picks the handler from IsCopy: True goes to tsmiPropertiesOriginal_Click, False to
    ''' tsmiPropertiesCopy_Click.
    ''' </summary>
    Private Sub btnProperties_Click(sender As Object, e As EventArgs) Handles btnProperties.Click
        If Me.IsCopy = True Then
            Me.tsmiPropertiesOriginal_Click(sender, e)
        Else
            Me.tsmiPropertiesCopy_Click(sender, e)
        End If

    End Sub

    Private Sub BrowseButton_Click(sender As Object, e As EventArgs) Handles BrowseButton.Click

    End Sub

    ''' <summary>
    ''' Returns without any change when FeedItem is Nothing; any exception inside is caught and
    ''' ignored, leaving the fields partly filled.
    ''' </summary>
    Public Sub LoadData()
        Try
            If Me.FeedItem Is Nothing Then
                Return
            Else

                ' The form is hidden while the controls are refilled and shown again only if it
                ' was visible before.
                Dim bIsFrmVisible As Boolean = Me.Visible
                If bIsFrmVisible = True Then Me.Visible() = False

                ' Example: with IsCopy True and gFeedItem Nothing, gFeedItem takes FeedItem and
                ' IsCopy becomes False, so the next call simply rebinds to FeedItem. With IsCopy
                ' True and gFeedItem already set, FeedItem is reset to gFeedItem, dropping any
                ' instance assigned since.
                If Me.IsCopy = False Then
                    gFeedItem = Me.FeedItem
                Else
                    If Me.gFeedItem IsNot Nothing Then
                        Me.FeedItem = Me.gFeedItem
                    Else
                        Me.gFeedItem = Me.FeedItem
                        Me.IsCopy = False
                    End If
                End If

                Me.SuspendLayout()
                Dim newFeedItem As FeedRSS = Me.FeedItem

                ' After the branch above, FeedItem and gFeedItem are the same instance.
                Me.gFeedItem = newFeedItem
                Me.WindowState = FormWindowState.Normal
                Me.StartPosition = FormStartPosition.Manual


                Me.imgFeed.Image = newFeedItem.Image

                Me.txtName.Text = Me.gFeedItem.Name
                Me.txtDescription.Text = Me.gFeedItem.Description
                Me.txtURL.Text = Me.gFeedItem.URL
                Me.txtUser.Text = Me.gFeedItem.User
                Me.txtPassword.Text = Me.gFeedItem.Password

                Me.ResumeLayout()

                If bIsFrmVisible = True Then Me.Visible() = True

            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Makes the form visible, hides any viewer found under "frmXMLViewer", then shows a viewer for
    ''' this item.
    ''' </summary>
    Private Sub tsmiPropertiesOriginal_Click(sender As Object, e As EventArgs)
        If Me.Visible = True = False Then
            Me.Visible() = True
        End If

        Dim xForm As frmXMLViewer = AlreadyExists("frmXMLViewer")
        If xForm Is Nothing = False Then
            xForm.Hide()
        End If


        ' With no viewer found, a new one opens at 100,100 sized 849 by 444 over FeedItem.
        Dim uFeedItem As frmXMLViewer = AlreadyExists("frmFeedRSS")
        If uFeedItem Is Nothing Then
            Dim datFeedItemViewer = New frmXMLViewer(Me.FeedItem, Me.IsCopy)
            datFeedItemViewer.FormPurpose = "frmFeedRSS"
            datFeedItemViewer.TabText = Me.Text
            datFeedItemViewer.Location = New System.Drawing.Point(100, 100)
            datFeedItemViewer.Size = New System.Drawing.Size(849, 444)
            datFeedItemViewer.Show()
        Else
            ' A found viewer that already holds either object is re-pointed at gFeedItem with
            ' SetObject and undocked; otherwise a new viewer opens over gFeedItem at its default
            ' position.
            If uFeedItem.ObjectForEditCopy Is Nothing = False Or uFeedItem.ObjectForEditOriginal Is Nothing = False Then
                uFeedItem.pgProperty.CollapseAllGridItems()
                uFeedItem.TabText = Me.Text

                uFeedItem.SetObject(Me.gFeedItem, Me.IsCopy)
                uFeedItem.WindowState = FormWindowState.Normal
                uFeedItem.Dock = DockStyle.None
                uFeedItem.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable

            Else
                Dim datFeedItemViewer = New frmXMLViewer(Me.gFeedItem, Me.IsCopy)
                datFeedItemViewer.FormPurpose = "frmFeedRSS"
                datFeedItemViewer.TabText = Me.Text
                datFeedItemViewer.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the same steps as tsmiPropertiesOriginal_Click; each passes IsCopy unchanged to the
    ''' viewer.
    ''' </summary>
    Private Sub tsmiPropertiesCopy_Click(sender As Object, e As EventArgs)
        If Me.Visible = True = False Then
            Me.Visible() = True
        End If

        Dim xForm As frmXMLViewer = AlreadyExists("frmXMLViewer")
        If xForm Is Nothing = False Then
            xForm.Hide()
        End If


        Dim uFeedItem As frmXMLViewer = AlreadyExists("frmFeedRSS")
        If uFeedItem Is Nothing Then
            Dim datFeedItemViewer = New frmXMLViewer(Me.FeedItem, Me.IsCopy)
            datFeedItemViewer.FormPurpose = "frmFeedRSS"
            datFeedItemViewer.TabText = Me.Text
            datFeedItemViewer.Location = New System.Drawing.Point(100, 100)
            datFeedItemViewer.Size = New System.Drawing.Size(849, 444)
            datFeedItemViewer.Show()
        Else
            If uFeedItem.ObjectForEditCopy Is Nothing = False Or uFeedItem.ObjectForEditOriginal Is Nothing = False Then
                uFeedItem.pgProperty.CollapseAllGridItems()
                uFeedItem.TabText = Me.Text

                uFeedItem.SetObject(Me.gFeedItem, Me.IsCopy)
                uFeedItem.WindowState = FormWindowState.Normal
                uFeedItem.Dock = DockStyle.None
                uFeedItem.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable

            Else
                Dim datFeedItemViewer = New frmXMLViewer(Me.gFeedItem, Me.IsCopy)
                datFeedItemViewer.FormPurpose = "frmFeedRSS"
                datFeedItemViewer.TabText = Me.Text
                datFeedItemViewer.Show()
            End If
        End If
    End Sub


End Class
