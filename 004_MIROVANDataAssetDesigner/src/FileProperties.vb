Imports System.Runtime.InteropServices

Public Module FileProperties

#Region " Declarations "
#Region " Declare Structures "
#Region " SHELLEXECUTEINFO "
    <StructLayout(LayoutKind.Sequential)>
    Public Structure SHELLEXECUTEINFO
        ''' <summary>
        ''' Set this to Marshal.SizeOf of the structure before calling ShellExecuteEx; the API
        ''' rejects other sizes.
        ''' </summary>
        Public cbSize As Integer 'UInt32
        Public fMask As Integer 'UInt32
        ''' <summary>
        ''' Handles stay IntPtr so the layout matches on both 32-bit and 64-bit; Integer would shift
        ''' every later field.
        ''' </summary>
        Public hwnd As IntPtr 'UInt32
        ''' <summary>
        ''' LPTStr marshals as Unicode on Windows NT systems, matching the W entry point Declare
        ''' Auto picks there.
        ''' </summary>
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpVerb As String
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpFile As String
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpParameters As String
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpDirectory As String
        Public nShow As Integer
        Public hInstApp As IntPtr 'UInt32
        Public lpIDList As IntPtr 'Object 
        <MarshalAs(UnmanagedType.LPTStr)>
        Public lpClass As String
        Public hkeyClass As IntPtr 'UInt32
        Public dwHotKey As Integer 'UInt32
        Public hIcon As IntPtr
        Public hProcess As IntPtr
    End Structure
#End Region
#End Region

#Region " Declare Constants (Enumerations)"
    ''' <summary>
    ''' 12 is 0xC and includes the IDLIST bit 4, letting context-menu verbs such as properties run.
    ''' </summary>
    Private Const SEE_MASK_INVOKEIDLIST As Integer = 12
    ''' <summary>
    ''' 64 is 0x40; it fills hProcess, which the caller must then close.
    ''' </summary>
    Private Const SEE_MASK_NOCLOSEPROCESS As Integer = 64
    ''' <summary>
    ''' 1024 is 0x400; it suppresses system error dialogs.
    ''' </summary>
    Private Const SEE_MASK_FLAG_NO_UI As Integer = 1024
    Public Const SW_SHOW As Short = 5
#End Region

#End Region

#Region " Executable Declarations (API Calls) "
    Private Declare Function WaitForSingleObject Lib "kernel32" (
            ByVal hHandle As Long,
            ByVal dwMilliseconds As Long) As Long

    ''' <summary>
    ''' ByRef lets values the API writes into the structure, such as hProcess, reach the caller.
    ''' </summary>
    Public Declare Auto Function ShellExecuteEx Lib "Shell32" (
            ByRef lpExecuteInfo As SHELLEXECUTEINFO) As Boolean

#End Region


#Region " Executable Methods "
    Public Function ShowDialog(ByVal filename As String) As Boolean
        Return True
    End Function
#End Region
End Module
