' Stand-ins for parts of the product's licensing system, which can't be had, that App L1's files
' (017 Licensing.LicenseInfo and Monitoring.EvaluationState) name: the licence state type and the
' evaluation monitor. Neither holds or grants anything; the trial and licence checks stay with
' LicensingStandIn.StandInLicenseProvider, which refuses.

Namespace Global.Licensing
    ''' <summary>
    ''' The state of the current licence (LicenseInfo.CurrentLicense). The stand-in keeps none, so
    ''' CurrentLicense stays Nothing.
    ''' </summary>
    Public NotInheritable Class LicenseState
    End Class
End Namespace

Namespace Global.StateMachine
    ''' <summary>
    ''' The evaluation monitor that EvaluationState starts. The stand-in raises no event and
    ''' changes no state.
    ''' </summary>
    Public NotInheritable Class StateInitializer
    End Class
End Namespace

Namespace Global.LicensingModel
    ''' <summary>
    ''' Connection helpers that 007's ServerConnectionSource reaches through the licensing system's
    ''' provider class. Plain stand-ins: the check opens the control's connection, the form edits
    ''' the options in a property grid. They grant no licence.
    ''' </summary>
    Partial Public Class DataStoreLicenseProvider

        ''' <summary>
        ''' Opens the connection that the connection control's string describes, through the Firebird
        ''' provider registered on this machine (the provider of its caller, 007's Firebird
        ''' ServerConnectionSource), and closes it again: True when it opened; with showMessage the
        ''' outcome, or the reason it failed, is shown to the user.
        ''' </summary>
        Public Shared Function ValidateConnectionProperties(ByVal connectionControl As Object, ByVal showMessage As Boolean) As Boolean
            Dim failure As Exception = Nothing
            Try
                Dim prop = connectionControl?.GetType().GetProperty("ConnectionString")
                Dim connectionString As String = If(prop Is Nothing, Nothing, CStr(prop.GetValue(connectionControl, Nothing)))
                Using connection As System.Data.Common.DbConnection = System.Data.Common.DbProviderFactories.GetFactory("FirebirdSql.Data.FirebirdClient").CreateConnection()
                    connection.ConnectionString = connectionString
                    connection.Open()
                End Using
            Catch ex As Exception
                failure = ex
            End Try
            If showMessage Then
                MessageBox.Show(If(failure Is Nothing, "Test Connection Succeeded", "Test Connection Failed" & Environment.NewLine & failure.Message), "Test Connection",
                                MessageBoxButtons.OK, If(failure Is Nothing, MessageBoxIcon.Information, MessageBoxIcon.Warning))
            End If
            Return failure Is Nothing
        End Function

        ''' <summary>
        ''' Shows options in a property grid (read only when readOnlyView is set); Options of the
        ''' result is the edited object after OK and Nothing after Cancel or without options.
        ''' </summary>
        Public Shared Function ShowAdvancedPropertyForm(ByVal options As Object, ByVal readOnlyView As Boolean, ByVal title As String) As AdvancedPropertyFormResult
            Dim result As New AdvancedPropertyFormResult
            If options Is Nothing Then Return result
            Using form As New Form(), grid As New PropertyGrid(), ok As New Button(), cancel As New Button()
                form.Text = title
                form.Size = New Size(420, 480)
                form.StartPosition = FormStartPosition.CenterParent
                grid.Dock = DockStyle.Fill
                grid.SelectedObject = options
                grid.Enabled = Not readOnlyView
                ok.Text = "OK" : ok.DialogResult = DialogResult.OK : ok.Dock = DockStyle.Bottom
                cancel.Text = "Cancel" : cancel.DialogResult = DialogResult.Cancel : cancel.Dock = DockStyle.Bottom
                form.Controls.AddRange(New Control() {grid, ok, cancel})
                form.AcceptButton = ok
                form.CancelButton = cancel
                If form.ShowDialog() = DialogResult.OK Then result.Options = options
            End Using
            Return result
        End Function

    End Class

    ''' <summary>
    ''' What ShowAdvancedPropertyForm hands back.
    ''' </summary>
    Public Class AdvancedPropertyFormResult
        Public Property Options As Object
    End Class
End Namespace
