' Declares Win32 entry points for looking up a mapped drive's network path and for launching shell
' actions through ShellExecuteEx. The SEE_MASK constants are bits for the structure's fMask field.
' A caller fills SHELLEXECUTEINFO, sets cbSize to its marshalled size and passes it by reference,
' so the shell can write back hInstApp and hProcess.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices

Namespace MIROVAN.UtilityLibrary

    Public Class FileSupport

        ''' <summary>
        ''' cbRemoteName is passed ByRef so the call can report the buffer length it needs.
        ''' </summary>
        Public Declare Ansi Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnectionA" (ByVal lpszLocalName As String, ByVal lpszRemoteName As String, ByRef cbRemoteName As Integer) As Integer

    End Class

    Public Module FileProperties

        Private Const SEE_MASK_INVOKEIDLIST As Integer = 12
        Private Const SEE_MASK_NOCLOSEPROCESS As Integer = 64
        Private Const SEE_MASK_FLAG_NO_UI As Integer = 1024
        Public Const SW_SHOW As Short = 5

        Private Declare Function WaitForSingleObject Lib "Kernel32" (ByVal hHandle As Long, ByVal dwMilliseconds As Long) As Long

        Public Declare Auto Function ShellExecuteEx Lib "shell32" (ByRef lpExecInfo As SHELLEXECUTEINFO) As Boolean

        ''' <summary>
        ''' Field order and types mirror the native structure, so reordering or retyping fields
        ''' breaks marshalling.
        ''' </summary>
        Public Structure SHELLEXECUTEINFO
            Public cbSize As Integer
            Public fMask As Integer
            Public hwnd As IntPtr
            <MarshalAs(UnmanagedType.LPTStr)> Public lpVerb As String
            <MarshalAs(UnmanagedType.LPTStr)> Public lpFile As String
            <MarshalAs(UnmanagedType.LPTStr)> Public lpParameters As String
            <MarshalAs(UnmanagedType.LPTStr)> Public lpDirectory As String
            Public nShow As Integer
            Public hInstApp As IntPtr
            Public lpIDList As IntPtr
            <MarshalAs(UnmanagedType.LPTStr)> Public lpClass As String
            Public hkeyClass As IntPtr
            Public dwHotKey As Integer
            Public hIcon As IntPtr
            Public hProcess As IntPtr
        End Structure

    End Module

End Namespace
