Namespace My

    ''' <summary>
    ''' The program's start (MyType WindowsForms): the data view, frmDataAdmin, opens as the main
    ''' window through AppUI, which keeps it as ReportingDataView. The program ends when it closes.
    ''' </summary>
    Partial Friend Class MyApplication

        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            AppUI.ShowDataAdmin()
            Me.MainForm = AppUI.ReportingDataView
        End Sub

        Private Sub MyApplication_Shutdown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shutdown
            FormHandler.OnAppClosed()
        End Sub

    End Class

End Namespace
