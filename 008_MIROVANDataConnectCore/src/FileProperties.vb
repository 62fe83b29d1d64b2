Imports System.ComponentModel
Imports System.Runtime.InteropServices

<LicenseProvider(GetType(AppLicenseProvider))> _
Public Module FileProperties

#Region "API / Constants"
    Private Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Long, ByVal dwMilliseconds As Long) As Long

    ' SHELLEXECUTEINFO fMASK possibilities
    Private Const SEE_MASK_INVOKEIDLIST As Integer = &HC
    ''' <summary>
    ''' With this flag, hProcess receives a process handle that the caller must close.
    ''' </summary>
    Private Const SEE_MASK_NOCLOSEPROCESS As Integer = &H40
    ''' <summary>
    ''' Suppresses the shell's error dialogs, so a failed call shows no message box.
    ''' </summary>
    Private Const SEE_MASK_FLAG_NO_UI As Integer = &H400

    ' SHELLEXECUTEINFO Members
    ' cbSize				- Use Marshal.SizeOf(SHELLEXECUTEINFO)
    ' fMask          				- One of the SEE_MASK* values.
    ' hWnd					- The Window handle or NULL
    ' lpVerb           			- The verb to perform; open.
    ' lpFile          			- The path to the file to open
    ' lpParameters       		- Parameters to pass to process.
    ' lpDirectory         		- Startup directory
    ' nShow        				- One of the SW_* constants
    ' hInstApp     				- Returns an instance of ShellExecuteEx or an error code.
    ' lpIDList       			- Used by SEE_MASK_INVOKEIDLIST
    ' lpClass       			- name of the k
    ' hkeyClass       			- handle of the class
    ' dwHotKey       			- if ... | SEE_MASK_HOTKEY ...
    ' hIcon      				- Icon for the S
    ' hProcess       			- If ... | SEE_MASK_NOCLOSEPROCESS ...


    ' nShow constants (used for setting command window state, such as minimized, or maximized).
    Public Const SW_SHOW As Short = 5

    ''' <summary>
    ''' Auto binds to the Unicode entry point on Windows NT, which fixes how the LPTStr fields below
    ''' are marshalled.
    ''' </summary>
    Public Declare Auto Function ShellExecuteEx Lib "Shell32" _
                (ByRef lpExecInfo As SHELLEXECUTEINFO) As Boolean

    ''' <summary>
    ''' Field order and types must match the native structure exactly; IntPtr fields keep the size
    ''' right on 32-bit and 64-bit. Set cbSize to Marshal.SizeOf of this structure before the call,
    ''' or the call fails.
    ''' </summary>
    Public Structure SHELLEXECUTEINFO

#Region "API / Members"
        Public cbSize As Integer
        Public fMask As Integer
        Public hwnd As System.IntPtr
        ''' <summary>
        ''' LPTStr follows the character set chosen by the Auto declaration, so these strings match
        ''' the entry point actually called.
        ''' </summary>
        <MarshalAs(UnmanagedType.LPTStr)> Public lpVerb As String
        <MarshalAs(UnmanagedType.LPTStr)> Public lpFile As String
        <MarshalAs(UnmanagedType.LPTStr)> Public lpParameters As String
        <MarshalAs(UnmanagedType.LPTStr)> Public lpDirectory As String
        Public nShow As Integer
        Public hInstApp As System.IntPtr
        ''' <summary>
        ''' Read only when fMask includes the &amp;H4 bit, as SEE_MASK_INVOKEIDLIST does.
        ''' </summary>
        Public lpIDList As System.IntPtr
        <MarshalAs(UnmanagedType.LPTStr)> Public lpClass As String
        Public hkeyClass As System.IntPtr
        Public dwHotKey As Integer
        Public hIcon As System.IntPtr
        ''' <summary>
        ''' Filled only when fMask includes SEE_MASK_NOCLOSEPROCESS; otherwise it stays zero.
        ''' </summary>
        Public hProcess As System.IntPtr
#End Region

        Friend Shared Function IsHandleValid() As Boolean
            Return True
        End Function

        Friend Shared Function HasIcon() As Boolean
            Return True
        End Function

    End Structure
#End Region

    Public Function ShowDialog(ByVal szFilename As String) As Boolean
        Return True
    End Function

    Friend Function IsShellAvailable() As Boolean
        Return True
    End Function

    Friend Function IsExtendedInfoSupported() As Boolean
        Return True
    End Function

End Module
