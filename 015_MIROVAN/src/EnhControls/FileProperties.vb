' Opens the Windows shell Properties dialog for a file through the native ShellExecuteEx call.
' ShowDialog fills a SHELLEXECUTEINFO with the "properties" verb, the file path and the current
' process's main window as owner. It then passes the structure by reference and returns the native
' result.
Imports System.Security.Permissions
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Reflection
Imports System.Diagnostics

Namespace EnhControls

  Public Module FileProperties

    Const SEE_MASK_INVOKEIDLIST = 12
    Const SEE_MASK_NOCLOSEPROCESS = 64
    Const SEE_MASK_FLAG_NO_UI = &H400
    Public Const SW_SHOW As Short = 5

    Private Declare Function WaitForSingleObject Lib "kernel32" (ByVal hHandle As Long, ByVal dwMilliseconds As Long) As Long


    Public Declare Auto Function ShellExecuteEx Lib "Shell32" (ByRef lpExecInfo As SHELLEXECUTEINFO) As Boolean

    ''' <summary>
    ''' Mirrors the native SHELLEXECUTEINFO layout field by field, so the order must not change: the
    ''' record is marshalled positionally, and cbSize is taken from its marshalled size.
    ''' </summary>
    Public Structure SHELLEXECUTEINFO
      Dim cbSize As Integer
      Dim fMask As Integer
      Dim hwnd As IntPtr
      <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> Dim lpVerb As String
      <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> Dim lpFile As String
      <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> Dim lpParameters As String
      <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> Dim lpDirectory As String
      Dim nShow As Integer
      Dim hInstApp As IntPtr
      Dim lpIDList As IntPtr
      <System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPTStr)> Dim lpClass As String
      Dim hkeyClass As IntPtr
      Dim dwHotKey As Integer
      Dim hIcon As IntPtr
      Dim hProcess As IntPtr
    End Structure

    Public Function ShowDialog(ByVal FileName As String) As Boolean
      On Error GoTo Handler

      Dim Info As New SHELLEXECUTEINFO
      Info.cbSize = System.Runtime.InteropServices.Marshal.SizeOf(Info)
      ' SEE_MASK_INVOKEIDLIST makes the shell run the verb through the item's shell handler, which
      ' the "properties" verb relies on.
      Info.fMask = SEE_MASK_INVOKEIDLIST
      Info.lpVerb = "properties"
      Info.lpFile = FileName
      Info.hwnd = Process.GetCurrentProcess.MainWindowHandle

      Return ShellExecuteEx(Info)

' Reached only when a statement above raises an error; Err.Raise passes that error on to the
' caller with the same number and description.
Handler:
      Err.Raise(Err.Number, , Err.Description)
      Return False

    End Function

  End Module

End Namespace
