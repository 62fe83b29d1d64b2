' Shows a captured error in a window and records which of its buttons the user pressed. Load and
' Activated both run OnActivate, and _isLoaded makes sure the caption and text are filled only on
' the first call. The text comes from _errorInfo, handled as an Exception, an ErrObject or any
' other object. Each button handler writes its own choice into ucUserSelected and then calls
' vDeactivateErrorMSGBOX to clear ucIsActive.
Option Strict Off
Option Explicit On
Imports MIROVAN.CoreLib
Imports System.web.Mail
Imports MIROVAN.CoreLib.Collection
Namespace ErrorReporting
Friend Class ErrorReportForm
	Inherits System.Windows.Forms.Form
    Public _reportData As Object
    Public _reportSource As Object
    Public _reportContext As Object
    Public _reportOptions As Object
    Public _reportSession As Object
	 '--= module level variables =--
    Dim mblnIsExpanded As Boolean
	Private objProcessInfo As Object
    Public _reportHandle As Object
    ''' <summary>
    ''' Set by the first OnActivate call, so later Activated events return at once instead of
    ''' rebuilding the caption and text.
    ''' </summary>
    Public _isLoaded As Boolean
    Public _errorInfo As Object
    Public _isClosing As Boolean

    Private Sub cmdClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdClose.Click
        ucUserSelected = MIROVAN.UtilityLibrary.ErrorConstants.ErrorUserSelect.vbUserSelectClose
        vDeactivateErrorMSGBOX()
    End Sub

    Private Sub cmdCopy_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCopy.Click
        ucUserSelected = MIROVAN.UtilityLibrary.ErrorConstants.ErrorUserSelect.vbUserSelectCopy
        vDeactivateErrorMSGBOX()
    End Sub

    Private Sub cmdErrorLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdErrorLog.Click
        ucUserSelected = MIROVAN.UtilityLibrary.ErrorConstants.ErrorUserSelect.vbUserSelectEventLog
        vDeactivateErrorMSGBOX()
    End Sub

    Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        ucUserSelected = MIROVAN.UtilityLibrary.ErrorConstants.ErrorUserSelect.vbUserSelectmnuHelpTopics
        vDeactivateErrorMSGBOX()
    End Sub

    Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
        ucUserSelected = MIROVAN.UtilityLibrary.ErrorConstants.ErrorUserSelect.vbUserSelectPrint
        vDeactivateErrorMSGBOX()
    End Sub

    Private Sub cmdSendErrorReport_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSendErrorReport.Click
        ucUserSelected = MIROVAN.UtilityLibrary.ErrorConstants.ErrorUserSelect.vbUserSelectSendReportViaEmail
        vDeactivateErrorMSGBOX()
    End Sub

    ''' <summary>
    ''' Handlers set ucUserSelected before calling this, so by the time ucIsActive is False the
    ''' choice is already stored.
    ''' </summary>
    Private Sub vDeactivateErrorMSGBOX()
        ' deactivate the current Error MSGBOX
        ucIsActive = False

    End Sub

    ''' <summary>
    ''' Activated fires each time the window regains focus, which is why the _isLoaded guard comes
    ''' first.
    ''' </summary>
    Private Sub OnActivate() Handles MyBase.Load, MyBase.Activated
        ' Fills the window once from the error handed in as _errorInfo (an exception or Err).
        If _isLoaded Then Exit Sub
        _isLoaded = True
        ' A fixed name in the designer caption becomes the product name, and %PC% becomes the
        ' machine name. If the caption contains neither, it is left unchanged.
        Me.Text = Me.Text.Replace("RemitWiz", Application.ProductName).Replace("%PC%", Environment.MachineName)
        ' An Exception gives its message plus its full ToString text. An ErrObject gives its
        ' description, with its number and source as details.
        If TypeOf _errorInfo Is Exception Then
            lblMessage.Text = DirectCast(_errorInfo, Exception).Message
            ErrorDetails.Text = _errorInfo.ToString()
        ElseIf TypeOf _errorInfo Is ErrObject Then
            lblMessage.Text = DirectCast(_errorInfo, ErrObject).Description
            ErrorDetails.Text = "Error " & DirectCast(_errorInfo, ErrObject).Number & " in " & DirectCast(_errorInfo, ErrObject).Source
        ElseIf _errorInfo IsNot Nothing Then
            lblMessage.Text = _errorInfo.ToString()
        End If
	End Sub
End Class
End Namespace
