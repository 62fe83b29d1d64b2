' Holds the Win32 WNetGetConnection declaration from mpr.dll (ANSI entry point), which maps a
' local device name to its remote network name.
Imports MIROVAN
Imports System
Imports System.Reflection
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Cryptography
Imports System.Windows.Forms

Namespace Global.FileUtilities
  Module FileTools

    ' Functions to access WINAPI from .NET code
    Public Declare Function WNetGetConnection Lib "mpr.dll" Alias "WNetGetConnectionA" (ByVal lpszLocalName As String, ByVal lpszRemoteName As String, ByRef cbRemoteName As Integer) As Integer


  End Module

End Namespace
