' Shows an error's message and details in a window the user can expand, and records which button
' the user pressed. On load, _reportData is copied into mvntErrorInfo and turned into a message
' and details text, according to whether it is an Exception, an ErrObject or another object. Each
' button handler stores a choice in ucUserSelected and then calls vDeactivateErrorMSGBOX, which
' clears ucIsActive. The response buttons also copy that choice into _selectedResponse. The expand
' button switches the height between two twip sizes, converted to pixels at the screen's DPI.
Option Strict Off
Option Explicit On

Imports MIROVAN.CoreLib
Imports MIROVAN.UtilityLibrary.ErrorConstants
Namespace ErrorDialogs
Friend Class ErrorDialog
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Starts False, so the first expand click shows the details.
	''' </summary>
	Private mblnIsExpanded As Boolean
	Private mblnLogErrors As Boolean
	Private ucUserSelected As ErrorUserSelect
	Private mvntErrorInfo As Object

    Public _reportData As Object
    Public _reportHandle As Object
    Public _selectedResponse As ErrorUserSelect

    Private Sub cmdErrorLog_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdErrorLog.Click
        ucUserSelected = ErrorUserSelect.vbUserSelectEventLog
        vDeactivateErrorMSGBOX()
	End Sub

	Private Sub cmdHelp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdHelp.Click
        ucUserSelected = ErrorUserSelect.vbUserSelectmnuHelpTopics
        vDeactivateErrorMSGBOX()
    End Sub

    Private Sub vDeactivateErrorMSGBOX()
        ' deactivate the current Error MSGBOX
        ucIsActive = False

    End Sub

	''' <summary>
	''' The optional parameters let this be called without arguments, and each call flips between
	''' the collapsed and expanded layouts.
	''' </summary>
	Private Sub cmdExpand_Click(Optional ByVal eventSender As System.Object = Nothing, Optional ByVal eventArgs As System.EventArgs = Nothing) Handles cmdExpand.Click
		If mblnIsExpanded Then
			mblnIsExpanded = False
			' At 96 DPI, 2040 twips give 136 pixels.
			Me.Height = TwipsToPixelsY(2040)
			txtErrorDetails.Visible = False
		Else
			mblnIsExpanded = True
			' At 96 DPI, 3800 twips give 253.33, which CInt rounds to 253 pixels.
			Me.Height = TwipsToPixelsY(3800)
			txtErrorDetails.Visible = True

        End If

    End Sub

    ''' <summary>
    ''' There are 1440 twips per inch, so twips times the vertical DPI over 1440 gives pixels; the
    ''' Graphics object is disposed when Using ends.
    ''' </summary>
    Private Function TwipsToPixelsY(ByVal twips As Integer) As Integer
        Using g As System.Drawing.Graphics = Me.CreateGraphics()
            Return CInt(twips * g.DpiY / 1440)
        End Using
    End Function

    Private Sub _cmdResponse_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _cmdResponse_5.Click, _cmdResponse_4.Click, _cmdResponse_3.Click
        ' Close, Retry and Copy: the choice is stored for the code that shows the box.
        If eventSender Is _cmdResponse_3 Then
            ucUserSelected = ErrorUserSelect.vbUserSelectClose
        ElseIf eventSender Is _cmdResponse_4 Then
            ucUserSelected = ErrorUserSelect.Error_Retry
        Else
            ucUserSelected = ErrorUserSelect.vbUserSelectCopy
            ' The text always holds a newline, so it is never empty, which SetText would reject.
            Clipboard.SetText(lblMessage.Text & Environment.NewLine & txtErrorDetails.Text)
        End If
        _selectedResponse = ucUserSelected
        vDeactivateErrorMSGBOX()
    End Sub

	Private Sub ErrorDialog_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Me.lblContact.Text = ucUserProfile.ClientCompanyName
		' The error handed in as _reportData (an exception or Err) fills the message and details.
		mvntErrorInfo = _reportData
		Me.Text = Application.ProductName & " " & ErrorHandling.ErrorLabel
		' An Exception fills both fields, and an ErrObject fills its number and source into the
		' details. Any other object only sets the message, and Nothing leaves both as designed.
		If TypeOf mvntErrorInfo Is Exception Then
			Me.lblMessage.Text = DirectCast(mvntErrorInfo, Exception).Message
			Me.txtErrorDetails.Text = mvntErrorInfo.ToString()
		ElseIf TypeOf mvntErrorInfo Is ErrObject Then
			Me.lblMessage.Text = DirectCast(mvntErrorInfo, ErrObject).Description
			Me.txtErrorDetails.Text = "Error " & DirectCast(mvntErrorInfo, ErrObject).Number & " in " & DirectCast(mvntErrorInfo, ErrObject).Source
		ElseIf mvntErrorInfo IsNot Nothing Then
			Me.lblMessage.Text = mvntErrorInfo.ToString()
		End If
    End Sub
End Class
End Namespace
