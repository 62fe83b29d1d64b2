Imports System.Windows.Forms
Imports MIROVAN.IndigoDQM

''' <summary>
''' The licence request, opened as IndigoDQM's Help > License Information > Request
''' Licence… opens it: Copy and E-Mail hand the request on.
''' </summary>
Public Class LicenceRequestTests
    Inherits LicensedTest
    Implements IDisposable

    ''' <summary>
    ''' Closes the windows this test leaves open, such as the main window and the licence form, so
    ''' the next test starts without them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        CloseOpenForms()
    End Sub

    <Fact>
    Public Sub LicenceRequestCopiesAndMailsTheRequest()
        AppUI.ShowDataAdmin()
        Click(AppUI.ReportingDataView, "HelpLicenseInfoMenu")
        Dim about = Application.OpenForms.OfType(Of LicenseDialog.LicenseForm)().Single()
        Dim request As String = Nothing
        ' Seeding the clipboard with another text lets the later equality show that Copy put the
        ' request there.
        Clipboard.SetText("before")
        ' Answer is queued before the click that opens the request dialog, so its timer acts on
        ' that dialog once it shows.
        Answer(Function(f) TypeOf f Is MIROVAN.UtilityLibrary.frmLicenseRequest,
               Sub(f)
                   Dim form = DirectCast(f, MIROVAN.UtilityLibrary.frmLicenseRequest)
                   request = form.txtRequest.Text
                   form.btnCopy.PerformClick()
                   form.btnEmail.PerformClick()
                   form.btnClose.PerformClick()
               End Sub)
        about.cmdSendLicense.PerformClick()

        Assert.Contains("Machine: " & Environment.MachineName, request)
        Assert.Equal(request, Clipboard.GetText())
        Assert.StartsWith("License request for ", NewestMessage()(0))
        Assert.Equal(request, NewestMessage()(1))
    End Sub

End Class
