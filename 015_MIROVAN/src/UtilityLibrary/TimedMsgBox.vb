Imports MIROVAN
Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Runtime.InteropServices
Imports NativeInterop

Namespace UtilityLibrary
    <Description("An enhanced timed message box.")> _
    Public Class TimedMsgBox : Inherits Component

#Region "Private Member Field"
        ''' <summary>
        ''' The interval of timer1, set in InitializeComponent.
        ''' </summary>
        Private Const TimerInterval As Integer = 10
        Private components As IContainer = Nothing
        Private WithEvents timer1 As System.Windows.Forms.Timer
        Private WithEvents checkBox As CheckBox
        Private WithEvents label As Label

        Public Const DefaultTimeOut As Integer = 15

        Private buttonLists As New ButtonList()
        Private iTimeout As Integer
        Private iTimeoutMs As Integer
        Private swCountdown As System.Diagnostics.Stopwatch
        Private sMessage As String
        Private sCaption As String
        Private enuButtons As MessageBoxButtons
        Private enuIcon As MessageBoxIcon
        Private enuDefaultButton As MessageBoxDefaultButton
        Private enuOptions As MessageBoxOptions?
        Private iButtonCount As Integer
        Private bDisplayTimeout As Boolean = True
        Private sTimeoutTextFormat As String
        Private bShowCheckBox As Boolean
        Private bIsTimedOut As Boolean
        Private sCheckBoxText As String
        Private bChecked As Boolean
#End Region

#Region "Constructor and Destructor"
        ''' <summary>
        ''' Create an instance of the TimedMessageBox class
        ''' </summary>
        Public Sub New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Create an instance of the TimedMessageBox class
        ''' </summary>
        Public Sub New(ByVal container As IContainer)
            ' The container takes ownership, so disposing the container disposes this component
            ' too.
            container.Add(Me)
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.timer1 = New System.Windows.Forms.Timer(Me.components)
            '
            'timer1
            '
            Me.timer1.Interval = TimerInterval
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then
                ' timer1 is created inside components, so both of these calls reach the same
                ' timer.
                If Not components Is Nothing Then
                    components.Dispose()
                End If

                If Not timer1 Is Nothing Then
                    timer1.Dispose()
                End If
            End If

            timer1 = Nothing
            components = Nothing
            MyBase.Dispose(disposing)
        End Sub
#End Region

#Region "Properties"
        <Description("The text to display in the message box."), Category("Behavior"), Editor("System.ComponentModel.Design.MultilineStringEditor, System.Design, Version=2.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", GetType(UITypeEditor))> _
        Public Property Message As String
            Get
                Return sMessage
            End Get
            Set(ByVal value As String)
                sMessage = value
            End Set
        End Property

        <Description("The text to display in the title bar of the message box."), Category("Behavior")> _
        Public Property Caption As String
            Get
                Return sCaption
            End Get
            Set(ByVal value As String)
                sCaption = value
            End Set
        End Property

        <Description("Specifies which buttons to display in the message box. "), Category("Behavior"), DefaultValue(GetType(MessageBoxButtons), "OK")> _
        Public Property Buttons As MessageBoxButtons
            Get
                Return enuButtons
            End Get
            Set(ByVal value As MessageBoxButtons)
                enuButtons = value
            End Set
        End Property

        <Description("Specifies which icon to display in the message box."), Category("Behavior"), DefaultValue(GetType(MessageBoxIcon), "None")> _
        Public Property Icon As MessageBoxIcon
            Get
                Return enuIcon
            End Get
            Set(ByVal value As MessageBoxIcon)
                enuIcon = value
            End Set
        End Property

        <Description("Specifies which button is the default button in the message box."), Category("Behavior"), DefaultValue(GetType(MessageBoxDefaultButton), "Button1")> _
        Public Property DefaultButton As MessageBoxDefaultButton
            Get
                Return enuDefaultButton
            End Get
            Set(ByVal value As MessageBoxDefaultButton)
                enuDefaultButton = value
            End Set
        End Property

        <Description("Specifies which display and association options will be used for the message box. "), Category("Behavior")> _
        Public Property Options As MessageBoxOptions?
            Get
                Return enuOptions
            End Get
            Set(ByVal value As MessageBoxOptions?)
                enuOptions = value
            End Set
        End Property

        <Description("Specifies whether the CheckBox checked."), Category("CheckBox"), DefaultValue(False)> _
        Public Property Checked As Boolean
            Get
                ' Reports False whenever the check box is disabled, whatever was stored.
                If Not bShowCheckBox Then
                    Return False
                End If

                If Me.checkBox IsNot Nothing Then
                    Return checkBox.Checked
                Else
                    ' Without a check box control, the last value set is returned.
                    Return bChecked
                End If
            End Get
            Set(ByVal value As Boolean)
                ' The value is kept in the field so it still holds when no control exists.
                bChecked = value
                If Me.checkBox IsNot Nothing Then
                    Me.checkBox.Checked = value
                End If
            End Set
        End Property

        <Description("Specifies the amount of seconds that the message box appears. Set it to 0 to disable the function."), Category("Timeout"), DefaultValue(0)> _
        Public Property Timeout As Integer
            Get
                Return iTimeout
            End Get
            Set(ByVal value As Integer)
                ' 0 disables the countdown, and negative values are rejected before Show scales
                ' them.
                If value >= 0 Then
                    iTimeout = value
                Else
                    Throw New ArgumentOutOfRangeException("Timeout", "Timeout property has to be 0 or a positive integer.")
                End If
            End Set
        End Property

        <Description("Indicate the message box to display a countdown message."), Category("Timeout"), DefaultValue(True)> _
        Public Property DisplayTimeout As Boolean
            Get
                Return bDisplayTimeout
            End Get
            Set(ByVal value As Boolean)
                bDisplayTimeout = value
            End Set
        End Property

        <Description("Specifies the countdown message format. The format should only contains one argument."), Category("Timeout"), DefaultValue(CStr(Nothing))> _
        Public Property TimeoutTextFormat As String
            Get
                Return sTimeoutTextFormat
            End Get
            Set(ByVal value As String)
                If value IsNot Nothing Then
                    ' A sample argument for a trial format. A format that refers to a second
                    ' argument, such as "{1}", throws here.
                    Dim args As Object() = {3}
                    Try
                        String.Format(value, args)
                        sTimeoutTextFormat = value
                    Catch
                        ' Any formatting failure is reported as ArgumentException, and the old
                        ' format is kept.
                        Throw New ArgumentException("Incorrect TimeoutTextFormat.", "TimeoutTextFormat")
                    End Try
                Else
                    ' Nothing is accepted and turns off the countdown text.
                    sTimeoutTextFormat = value
                End If
            End Set
        End Property

        <Description("Indicates the message box to display a CheckBox control."), Category("CheckBox"), DefaultValue(False)> _
        Public Property CheckBoxEnabled As Boolean
            Get
                Return bShowCheckBox
            End Get
            Set(ByVal value As Boolean)
                bShowCheckBox = value
            End Set
        End Property

        <Description("Specifies the text of the CheckBox control."), Category("CheckBox")> _
        Public Property CheckBoxText As String
            Get
                Return sCheckBoxText
            End Get
            Set(ByVal value As String)
                sCheckBoxText = value
            End Set
        End Property

        <Browsable(False)> _
        Public Property IsTimedOut As Boolean
            Get
                Return bIsTimedOut
            End Get
            Set(value As Boolean)
                bIsTimedOut = value
            End Set
        End Property


        Private ReadOnly Property TimeoutCountLimit() As Boolean
            Get
                If Me.iTimeout Mod CSng(0.01) = 0 Then
                    Return False
                Else
                    Return True
                End If
            End Get
        End Property
#End Region


#Region "Public Member Functions"
        ''' <summary>
        ''' Initializes internal variables.
        ''' </summary>
        Public Sub Reset()
            iButtonCount = 0
            buttonLists.Clear()
            IsTimedOut = False
        End Sub

        ''' <summary>
        ''' Displays a message box that has specific message, caption, button, icon and default button set by the properties. 
        ''' </summary>
        ''' <returns>DialogResult enumeration constant (Abort, Cancel, Ignore, No, OK, Retry, or Yes).</returns> 
        Public Function Show() As DialogResult
            Return Me.Show(DirectCast(Nothing, IWin32Window))
        End Function


        Public Function Show(owner As IWin32Window) As DialogResult
            ' Clears the buttons found during an earlier Show, so handles from a closed dialog are
            ' never matched.
            Reset()
            ' Converts seconds to milliseconds, for example 15 becomes 15000, which the tick
            ' handler compares with the elapsed time. The stored Timeout value stays in seconds. VB
            ' checks integer overflow by default, so a value above 2147483 throws here.
            iTimeoutMs = iTimeout * 1000
            If iTimeoutMs > 0 Then
                swCountdown = System.Diagnostics.Stopwatch.StartNew()
                ' The WinForms timer ticks on this thread. It keeps firing while MessageBox.Show
                ' runs its modal message loop.
                timer1.Enabled = True
            End If

            Dim result As DialogResult
            ' The overload without options is used when Options is Nothing.
            If Me.Options.HasValue Then
                result = MessageBox.Show(owner, Me.Message, Me.Caption, Me.Buttons, Me.Icon, Me.DefaultButton, Me.Options.Value)
            Else
                result = MessageBox.Show(owner, Me.Message, Me.Caption, Me.Buttons, Me.Icon, Me.DefaultButton)
            End If

            ' Runs after the box has closed by any means, so no tick outlives this call.
            timer1.Enabled = False
            Return result
        End Function

        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton, Optional timeout As Integer = 0) As DialogResult
            Return TimedMsgBox.Show(Nothing, text, caption, buttons, icon, defaultButton, timeout)
        End Function


        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, Optional timeout As Integer = 0) As DialogResult
            Return TimedMsgBox.Show(Nothing, text, caption, buttons, icon, MessageBoxDefaultButton.Button1, timeout)
        End Function

        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, defaultButton As MessageBoxDefaultButton, Optional timeout As Integer = 0) As DialogResult
            Dim oTimedMessageBox As New TimedMsgBox()
            oTimedMessageBox.Message = text
            oTimedMessageBox.Caption = caption
            oTimedMessageBox.Buttons = buttons
            oTimedMessageBox.Icon = icon
            oTimedMessageBox.DefaultButton = defaultButton
            oTimedMessageBox.Timeout = timeout
            Return oTimedMessageBox.Show(owner)
        End Function


        Public Shared Function Show(owner As IWin32Window, text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon, Optional timeout As Integer = 0) As DialogResult
            Return TimedMsgBox.Show(owner, text, caption, buttons, icon, MessageBoxDefaultButton.Button1, timeout)
        End Function
#End Region


#Region "Private Member Functions"
        Private Sub timer1_Tick(sender As Object, e As System.EventArgs) Handles timer1.Tick

            ' Uses the time actually elapsed, since ticks may arrive later than the 10 ms
            ' interval. The count never goes below 0.
            Dim remaining As Integer = CInt(Math.Max(0L, iTimeoutMs - swCountdown.ElapsedMilliseconds))
            ' The dialog is searched again on every tick because it may not exist yet on the first
            ' ticks after MessageBox.Show is called.
            EnumerateChildWindows()

            ' The Cancel button is pressed on timeout, otherwise the default button
            Dim currentButton As ButtonWindow = buttonLists.By(DialogResult.Cancel)
            If currentButton Is Nothing Then
                currentButton = buttonLists.By(Me.DefaultButton)
            End If

            ' With no target button yet, the tick returns before the timeout check. The click only
            ' happens on a tick that has found a button.
            If currentButton Is Nothing Then
                Return
            End If

            Dim ct As String = TimeoutText(remaining, Me.TimeoutCountLimit)
            If ct IsNot Nothing Then
                ' The formatted countdown is used a second time as a format string, with the
                ' button's own caption as argument. For example "{{0}} ({0})" at 12 seconds left
                ' first gives "{0} (12)", and that becomes "OK (12)". Ampersands are stripped, so
                ' the rewritten text carries no mnemonic marker.
                NativeMethods.SetWindowText(currentButton.Handle, String.Format(ct, Replace(currentButton.Text, "&", "")))
            End If

            ' The timer is stopped before the click so no further tick runs while the dialog
            ' closes. BM_CLICK goes through SendMessage, which waits until the button has handled
            ' it. MessageBox.Show then returns that button's result.
            If remaining <= 0 Then
                timer1.Enabled = False
                ' Lets the caller tell an automatic click from a user's click. Reset clears it at
                ' the start of every Show.
                IsTimedOut = True
                ClickButton(currentButton.Handle)
            End If
        End Sub

        Private Sub ClickButton(targetHWND As System.IntPtr)
            'This function sends the message that simulates a click on the button.
            NativeMethods.SendMessage(targetHWND, NativeMethods.BM_CLICK, IntPtr.Zero, IntPtr.Zero)
        End Sub

        Private Sub EnumerateChildWindows()
            'Enumerates all child windows of the message box window.
            ' Only a dialog owned by this thread, which runs the modal message box, is accepted.
            Dim dialogHandle As IntPtr = NativeMethods.FindWindowEx(IntPtr.Zero, IntPtr.Zero, "#32770", Me.Caption)
            Do While dialogHandle <> IntPtr.Zero AndAlso NativeMethods.GetWindowThreadProcessId(dialogHandle, IntPtr.Zero) <> NativeMethods.GetCurrentThreadId()
                dialogHandle = NativeMethods.FindWindowEx(IntPtr.Zero, dialogHandle, "#32770", Me.Caption)
            Loop

            If dialogHandle <> IntPtr.Zero Then
                ' EnumChildWindows is synchronous, so the inline delegate only has to live for
                ' this call.
                NativeMethods.EnumChildWindows(dialogHandle, New NativeMethods.CallBackDelegate(AddressOf EnumWindowCallBack), IntPtr.Zero)
            End If
        End Sub

        Private Function EnumWindowCallBack(targethWnd As System.IntPtr, lp As System.IntPtr) As Boolean
            Dim stringBuilder As New System.Text.StringBuilder(256)
            NativeMethods.GetClassName(targethWnd, stringBuilder, stringBuilder.Capacity)

            If stringBuilder.ToString().ToUpper() = NativeMethods.BUTTON_CLASS Then
                ' Get button Text from the hWnd   
                Dim builder As New System.Text.StringBuilder(256)
                NativeMethods.GetWindowText(targethWnd, builder, builder.Capacity)

                ' Get control ID of a child window
                Dim iCtrlId As Integer = NativeMethods.GetWindowLong(targethWnd, NativeMethods.GWL_ID)

                ' Child windows with control ID 0 are not treated as dialog buttons.
                If iCtrlId <> 0 Then   ' If the button has a valid ID 
                    Dim bounds As New NativeMethods.Rectangle()
                    NativeMethods.GetWindowRect(targethWnd, bounds)
                    Dim iStyle As Integer = NativeMethods.GetWindowLong(targethWnd, NativeMethods.GWL_STYLE)

                    Dim button As New ButtonWindow(targethWnd, stringBuilder.ToString(), builder.ToString(), bounds, iCtrlId, iStyle)

                    ' Buttons are equal by handle, so a button seen on a later tick is not added
                    ' again. The list keeps the caption read on the first tick, before any
                    ' countdown text was written, and the countdown never stacks on altered text.
                    If Not buttonLists.Contains(button) Then
                        buttonLists.Add(button)
                    End If
                End If
            End If

            ' Returning True keeps the enumeration going through all child windows.
            Return True

        End Function

        Private Function TimeoutText(timeout As Integer, displayCountLimit As Boolean) As String
            ' With the countdown turned off or no format set, Nothing is returned and the button
            ' text stays unchanged.
            If Me.DisplayTimeout AndAlso Me.TimeoutTextFormat IsNot Nothing Then
                Dim timerText As String

                If timeout = 0 Then
                    timerText = "0"
                Else
                    ' timer format
                    timerText = Math.Floor(timeout / 1000).ToString()
                End If

                Return String.Format(TimeoutTextFormat, timerText)
            End If

            Return Nothing

        End Function
#End Region

#Region "Helper Class"

        ''' <summary>
        ''' Holds the buttons of the shown box in the order they were found. Membership is by window
        ''' handle.
        ''' </summary>
        Private Class ButtonList
            Inherits List(Of ButtonWindow)

            Private oCurrent As Object

            ''' <summary>
            ''' Add one button.
            ''' </summary>
            ''' <param name="button">Button.</param>
            Public Shadows Sub Add(button As ButtonWindow)
                MyBase.Add(button)
                ' Remembers the button added last, which Text returns.
                oCurrent = button
            End Sub

            ''' <summary>
            ''' Check whether the list contains a button.
            ''' </summary>
            ''' <param name="button">Button.</param>
            Public Shadows Function Contains(button As ButtonWindow) As Boolean
                ' Uses ButtonWindow.Equals, so two entries with the same handle count as the same
                ' button.
                Return MyBase.Contains(button)
            End Function

            ''' <summary>
            ''' The button added last.
            ''' </summary>
            Public ReadOnly Property Text As ButtonWindow
                Get
                    Return DirectCast(oCurrent, ButtonWindow)
                End Get
            End Property

            ''' <summary>
            ''' Gets the button that returns the specified result.
            ''' </summary>
            ''' <param name="dialogResult">Result of the button.</param>
            ''' <returns>Button.</returns>
            Public Function By(dialogResult As DialogResult) As ButtonWindow
                ' Matches a button whose control ID equals the DialogResult value, for example
                ' Cancel = 2 = IDCANCEL.
                For Each button As ButtonWindow In Me
                    If button.Id = CInt(dialogResult) Then
                        Return button
                    End If
                Next button

                Return Nothing
            End Function

            ''' <summary>
            ''' Gets the specified button.
            ''' </summary>
            ''' <param name="index">Index.</param>
            ''' <returns>Button.</returns>
            Public Function By(index As MessageBoxDefaultButton) As ButtonWindow
                ' MessageBoxDefaultButton values are Button1 = 0, Button2 = 256 and Button3 = 512.
                ' Integer division by 256 turns them into the positions 0, 1 and 2.
                Dim value As Integer = CInt(index) \ 256
                Dim position As Integer = 0

                ' The position counts buttons in the order they were first enumerated. It returns
                ' Nothing when the list has fewer buttons than the position.
                For Each button As ButtonWindow In Me
                    If position = value Then
                        Return button
                    End If

                    position += 1
                Next button

                Return Nothing
            End Function
        End Class

        ''' <summary>
        ''' A snapshot of one button window, taken at the time it was enumerated.
        ''' </summary>
        Private Class ButtonWindow
            Implements IWin32Window

            Private iId As Integer
            Private iStyle As Integer
            Private hWnd As IntPtr
            Private oClassName As Object
            Private oText As Object
            Private rBounds As NativeMethods.Rectangle

            Public Sub New(handle As IntPtr, className As String, text As String, bounds As NativeMethods.Rectangle, id As Integer, style As Integer)
                hWnd = handle
                oClassName = className
                oText = text
                rBounds = bounds
                iId = id
                iStyle = style
            End Sub

            Public ReadOnly Property Id As Integer
                Get
                    Return iId
                End Get
            End Property

            Public ReadOnly Property Style As Integer
                Get
                    Return iStyle
                End Get
            End Property

            Public ReadOnly Property Handle As IntPtr
                Get
                    Return hWnd
                End Get
            End Property

            Public ReadOnly Property ClassName As String
                Get
                    Return CStr(oClassName)
                End Get
            End Property

            Public ReadOnly Property Text As String
                Get
                    Return CStr(oText)
                End Get
            End Property

            Public ReadOnly Property Bounds As NativeMethods.Rectangle
                Get
                    Return rBounds
                End Get
            End Property

            ''' <summary>
            ''' Identity is the window handle alone, so a fresh snapshot of a known button counts as
            ''' a duplicate.
            ''' </summary>
            Public Overrides Function Equals(obj As Object) As Boolean
                Dim other As ButtonWindow = TryCast(obj, ButtonWindow)
                Return other IsNot Nothing AndAlso other.hWnd = hWnd
            End Function

            ''' <summary>
            ''' Kept in step with Equals, so that equal buttons hash alike.
            ''' </summary>
            Public Overrides Function GetHashCode() As Integer
                Return hWnd.GetHashCode()
            End Function

            Private ReadOnly Property Win32Handle As IntPtr Implements IWin32Window.Handle
                Get
                    Return hWnd
                End Get
            End Property
        End Class
#End Region

    End Class
End Namespace

Namespace Global.NativeInterop

    ''' <summary>
    ''' Class containing the Win API constants, structures and declarations
    ''' </summary>
    Friend NotInheritable Class NativeMethods

        ''' <summary>
        ''' Window messages, styles and IDs from the Win32 API. IDOK through IDNO have the same
        ''' values as the matching DialogResult members.
        ''' </summary>
        Public Const WM_CLOSE As Integer = 16
        Public Const WM_COMMAND As Integer = 273
        Public Const BUTTON_CLASS As String = "BUTTON"
        Public Const LABEL_CLASS As String = "STATIC"
        Public Const WM_MOVE As Integer = 3
        Public Const GWL_STYLE As Integer = -16
        Public Const GWL_ID As Integer = -12
        Public Const SWP_NOSIZE As Integer = 1
        Public Const SWP_NOMOVE As Integer = 2
        Public Const SWP_NOZORDER As Integer = 4
        Public Const SWP_NOREDRAW As Integer = 8
        Public Const SWP_NOACTIVATE As Integer = 16
        Public Const SWP_FRAMECHANGED As Integer = 32
        Public Const SWP_SHOWWINDOW As Integer = 64
        Public Const SWP_HIDEWINDOW As Integer = 128
        Public Const SWP_NOCOPYBITS As Integer = 256
        Public Const SWP_NOOWNERZORDER As Integer = 512
        Public Const SWP_NOSENDCHANGING As Integer = 1024
        Public Const IDOK As Integer = 1
        Public Const IDCANCEL As Integer = 2
        Public Const IDABORT As Integer = 3
        Public Const IDRETRY As Integer = 4
        Public Const IDIGNORE As Integer = 5
        Public Const IDYES As Integer = 6
        Public Const IDNO As Integer = 7
        Public Const IDCLOSE As Integer = 8
        Public Const IDHELP As Integer = 9
        Public Const IDTRYAGAIN As Integer = 10
        Public Const IDCONTINUE As Integer = 11
        Public Const BN_CLICKED As Integer = 0
        Public Const BM_CLICK As Integer = &HF5

        ''' <summary>
        ''' The SendMessage function sends a message 
        ''' to a window or windows. It calls the window procedure 
        ''' for the specified window and does not return 
        ''' until the window procedure has processed the message.
        ''' </summary>
        ''' <param name="hWnd">
        ''' A handle to the window whose window procedure will receive the message. 
        ''' </param>
        ''' <param name="msg">
        ''' A value  that specifies the message to be sent. 
        ''' </param>
        ''' <param name="wParam">Specifies additional message-specific information.</param>
        ''' <param name="lParam">Specifies additional message-specific information.</param>
        ''' <returns>The return value specifies the result of the message processing. 
        ''' The return value depends on the message sent.</returns>
        Declare Auto Function SendMessage Lib "User32.dll" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

        ''' <summary>
        ''' Sets the window title or the control text.
        ''' </summary>
        ''' <param name="hWnd">Window handle</param>
        ''' <param name="lpString">New window title or control text.</param>
        ''' <returns>If the function succeeds, the return value is nonzero. If the function fails, the return value is zero. </returns>
        Declare Auto Function SetWindowText Lib "User32.dll" (ByVal hWnd As IntPtr, ByVal lpString As String) As Boolean

        ''' <summary>
        ''' Gets window's caption title
        ''' </summary>
        ''' <param name="hWnd">Window Handle </param>
        ''' <param name="lpString">contains window's Text on return</param>
        ''' <param name="nMaxCount">length of the buffer</param>
        ''' <returns>length of the copied text</returns>
        Declare Auto Function GetWindowText Lib "User32.dll" (ByVal hWnd As IntPtr, ByVal lpString As System.Text.StringBuilder, ByVal nMaxCount As Integer) As Integer

        ''' <summary>
        '''  Note that FindWindow does NOT (!) search child windows. 
        '''  Use EnumChildWindows or FindWindowEx for this purpose. 
        ''' </summary>
        ''' <param name="className">Class name; if it is Nothing, any class name matches</param>
        ''' <param name="windowTitle">The Window Name</param>
        Declare Auto Function FindWindow Lib "User32.dll" ( _
            ByVal className As String, _
            ByVal windowTitle As String) As IntPtr

        Declare Auto Function FindWindowEx Lib "User32.dll" Alias "FindWindowEx" ( _
                        ByVal hWndParent As IntPtr, _
                        ByVal hWndChildAfter As IntPtr, _
                        ByVal className As String, _
                        ByVal windowTitle As String) As IntPtr

        Declare Function GetWindowThreadProcessId Lib "User32.dll" (ByVal hWnd As IntPtr, ByVal lpdwProcessId As IntPtr) As Integer

        Declare Function GetCurrentThreadId Lib "Kernel32.dll" () As Integer

        ''' <summary>
        ''' Retrieves information about the specified window.
        ''' </summary>
        ''' <param name="hWnd">windows handle</param>
        ''' <param name="nIndex">Specifies the value to be retrieved.</param>
        Declare Auto Function GetWindowLong Lib "User32.dll" ( _
              ByVal hWnd As IntPtr, _
              ByVal nIndex As Integer) As Integer

        ''' <summary>
        ''' Changes an attribute of the specified window.
        ''' </summary>
        Declare Auto Function SetWindowLong Lib "User32.dll" ( _
             ByVal hWnd As IntPtr, _
             ByVal nIndex As Integer,
             ByVal dwNewLong As IntPtr) As IntPtr

        ''' <summary>
        ''' Changes the parent window of the specified child window.
        ''' </summary>
        Declare Auto Function SetParent Lib "User32.dll" ( _
        ByVal child As IntPtr, _
        ByVal newParent As IntPtr) As IntPtr

        ''' <summary>
        ''' This function enumerates the child windows that belong to the specified
        ''' parent window. For each child window, EnumChildWindows passes the child 
        ''' window's handle and the application-defined value to the specified 
        ''' callback function. EnumChildWindows continues until the last child 
        ''' window is enumerated or the callback function returns FALSE.
        ''' </summary>
        ''' <param name="hWndParent">Specifies the window whose child windows are to be enumerated </param>
        ''' <param name="callBack">
        ''' <para>An application-defined callback function. </para>
        ''' <para>For more information, see EnumChildProc.</para>
        ''' </param>
        ''' <param name="lParam">lParam</param>
        ''' <returns>
        ''' <para>The return value is not used. </para>
        ''' </returns>
        Declare Auto Function EnumChildWindows Lib "User32.dll" (ByVal hWndParent As IntPtr, ByVal callBack As CallBackDelegate, ByVal lParam As IntPtr) As Boolean

        Declare Auto Function GetClassName Lib "User32.dll" ( _
         ByVal hWnd As IntPtr, _
         ByVal lpClassName As System.Text.StringBuilder, _
         ByVal nMaxCount As Integer) As Integer

        ''' <summary>
        ''' Retrieves the dimensions of the bounding rectangle of the specified window.
        ''' The dimensions are given in screen coordinates that are relative to the upper-left corner of the screen. 
        ''' </summary>
        ''' <param name="hWnd">Handle to the window. </param>
        ''' <param name="rect">Structure that receives the screen coordinates of the upper-left and lower-right corners of the window.</param>
        ''' <returns>Returns nonzero if successful, or zero otherwise. To get extended error information, call GetLastError. </returns>
        <DllImport("User32.dll", EntryPoint:="GetWindowRect", ExactSpelling:=True, CharSet:=CharSet.Auto)> _
        Public Shared Function GetWindowRect(ByVal hWnd As IntPtr, <[In](), Out()> ByRef rect As Rectangle) As Boolean
        End Function

        ''' <summary>
        ''' Retrieves the coordinates of a window's client area. The client coordinates specify the upper-left and lower-right corners of the client area. 
        ''' Because client coordinates are relative to the upper-left corner of a window's client area, the coordinates of the upper-left corner are (0,0).
        ''' </summary>
        ''' <param name="hWnd"> Handle to the window whose client coordinates are to be retrieved. </param>
        ''' <param name="rect">Structure that receives the client coordinates. The left and top members are zero. The right and bottom members contain the width and height of the window.</param>
        <DllImport("User32.dll", EntryPoint:="GetClientRect", ExactSpelling:=True, CharSet:=CharSet.Auto)> _
        Public Shared Function GetClientRect(ByVal hWnd As IntPtr, <[In](), Out()> ByRef rect As Rectangle) As Boolean
        End Function

        ''' <summary>
        ''' The SetWindowPos function changes the size, position, and Z order of a child, pop-up, or top-level window.
        ''' </summary>
        ''' <param name="hWnd">Handle to the window.</param>
        ''' <param name="hWndInsertAfter">
        ''' <para>Handle to the window to precede the positioned window in the Z order.</para>
        ''' </param>
        ''' <param name="x">
        ''' <para>Specifies the new position of the left side of the window, in client coordinates.</para>
        ''' </param>
        ''' <param name="y">
        ''' <para>Specifies the new position of the top of the window, in client coordinates.</para>
        ''' </param>
        ''' <param name="cx">
        ''' <para>Specifies the new width of the window, in pixels.</para>
        ''' </param>
        ''' <param name="cy">Specifies the new height of the window, in pixels.</param>
        ''' <param name="uFlags">
        ''' <para>Specifies the sizing and positioning of the window</para>
        ''' </param>
        ''' <returns>
        ''' <para>If the function succeeds, the return value is nonzero.</para>
        ''' <para>If the function fails, the return value is zero.</para>
        ''' </returns>
        Declare Auto Function SetWindowPos Lib "User32.dll" ( _
        ByVal hWnd As IntPtr, _
        ByVal hWndInsertAfter As IntPtr, _
        ByVal x As Integer, _
        ByVal y As Integer, _
        ByVal cx As Integer, _
        ByVal cy As Integer, _
        ByVal uFlags As Integer) As Boolean

        ''' <summary>
        ''' The ScreenToClient function converts the screen coordinates of a specified point on the screen to client coordinates.
        ''' </summary>
        ''' <param name="hWnd">Handle to the window whose client area will be used for the conversion.</param>
        ''' <param name="lpPoint">A structure that specifies the screen coordinates to be converted.</param>
        ''' <returns>
        ''' <para>If the function succeeds, the return value is nonzero.</para>
        ''' <para>If the function fails, the return value is zero.  To get extended error information, call the GetLastError function. </para>
        ''' </returns>
        Declare Auto Function ScreenToClient Lib "User32.dll" ( _
            ByVal hWnd As IntPtr, _
            <[In](), Out()> ByRef lpPoint As Coordinates) As Boolean

        ''' <summary>
        ''' The DestroyWindow function destroys the specified window.
        ''' </summary>
        ''' <param name="hWnd">Handle to the window to be destroyed.</param>
        ''' <returns>
        ''' <para>If the function succeeds, the return value is nonzero.</para>
        ''' <para>If the function fails, the return value is zero. To get extended error information, call the GetLastError function.</para>
        ''' </returns>
        Declare Auto Function DestroyWindow Lib "User32.dll" (ByVal hWnd As IntPtr) As Boolean

        ''' <summary>
        ''' Holds only shared members and is never instantiated.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Matches the signature of the EnumChildWindows callback. Returning False stops the
        ''' enumeration.
        ''' </summary>
        Public Delegate Function CallBackDelegate(ByVal hWnd As IntPtr, ByVal lParam As IntPtr) As Boolean

        ''' <summary>
        ''' Same field order as the Win32 RECT, so it can be passed to GetWindowRect directly.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> _
        Friend Structure Rectangle
            Public Left As Integer
            Public Top As Integer
            Public Right As Integer
            Public Bottom As Integer

            ''' <summary>
            ''' Takes a size and stores the far corner, for example (10, 20, 100, 50) gives (10, 20,
            ''' 110, 70).
            ''' </summary>
            Public Sub New(x As Integer, y As Integer, width As Integer, height As Integer)
                Left = x
                Top = y
                Right = x + width
                Bottom = y + height
            End Sub

            Public Sub New(rectangle As System.Drawing.Rectangle)
                Left = rectangle.Left
                Top = rectangle.Top
                Right = rectangle.Right
                Bottom = rectangle.Bottom
            End Sub

            ''' <summary>
            ''' Create and return the rectangle from position and size
            ''' </summary>
            ''' <param name="x"></param>
            ''' <param name="y"></param>
            ''' <param name="width"></param>
            ''' <param name="height"></param>
            ''' <returns></returns>
            Public Shared Function FromXywh(x As Integer, y As Integer, width As Integer, height As Integer) As Rectangle
                Return New Rectangle(x, y, width, height)
            End Function

            Public ReadOnly Property Size() As System.Drawing.Size
                Get
                    ' Turns the corners back into a size, for example (10, 20, 110, 70) gives 100
                    ' x 50.
                    Return New System.Drawing.Size(Right - Left, Bottom - Top)
                End Get
            End Property

            Public Overrides Function ToString() As String
                Return "(" & Left & ", " & Top & ", " & Right & ", " & Bottom & ")"
            End Function
        End Structure

        ''' <summary>
        ''' Same layout as the Win32 POINT, as ScreenToClient expects.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential)> _
        Friend Structure Coordinates
            Public X As Integer
            Public Y As Integer
        End Structure

    End Class

End Namespace
