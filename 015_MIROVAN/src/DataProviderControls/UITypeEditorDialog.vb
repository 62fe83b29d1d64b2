Namespace Global.DataProviderControls

    ''' <summary>
    ''' Messages the provider panels give.
    ''' </summary>
    Friend Module Resources
        ''' <summary>
        ''' The message of the NotSupportedException a panel throws for what it does not offer.
        ''' </summary>
        Friend ReadOnly Property NotSupported As String
            Get
                Return "This operation is not supported by the data provider."
            End Get
        End Property
    End Module

    ''' <summary>
    ''' Dialog that shows an object, such as a provider's connection properties, in a property grid
    ''' with OK and Cancel. The grid edits the object itself; with editable False it only shows it.
    ''' </summary>
    Friend Class UITypeEditorDialog
        Inherits Form

        Private ReadOnly grdProperties As New PropertyGrid

        Public Sub New(ByVal value As Object, ByVal editable As Boolean)
            Me.Text = "Advanced Properties"
            Me.Size = New Size(420, 480)
            Me.StartPosition = FormStartPosition.CenterParent
            Me.MinimizeBox = False
            Me.MaximizeBox = False
            Me.ShowInTaskbar = False

            grdProperties.Dock = DockStyle.Fill
            grdProperties.SelectedObject = value
            grdProperties.Enabled = editable

            Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .FlowDirection = FlowDirection.RightToLeft, .Height = 36}
            Dim btnCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel}
            Dim btnOK As New Button With {.Text = "OK", .DialogResult = DialogResult.OK}
            buttons.Controls.AddRange(New Control() {btnCancel, btnOK})

            Me.Controls.Add(grdProperties)
            Me.Controls.Add(buttons)
            Me.AcceptButton = btnOK
            Me.CancelButton = btnCancel
        End Sub

    End Class

End Namespace
