' Stand-in for ShellDll, the shell interop library (COM interfaces and structures of the Windows
' shell), which can't be had here. It declares the interfaces and types the callers name, with the
' shell's own layouts and identifiers; there is no shell behind them on this platform.
Imports System.Runtime.InteropServices
Imports System.Runtime.InteropServices.ComTypes

Namespace Global.ShellDll

    ''' <summary>A point in screen coordinates, as the shell passes it.</summary>
    <StructLayout(LayoutKind.Sequential)>
    Public Structure POINT
        Public X As Integer
        Public Y As Integer

        Public Sub New(x As Integer, y As Integer)
            Me.X = x
            Me.Y = y
        End Sub
    End Structure

    ''' <summary>Mouse and key state flags passed with drag and drop.</summary>
    <Flags()>
    Public Enum MK As Integer
        NONE = 0
        LBUTTON = 1
        RBUTTON = 2
        SHIFT = 4
        CONTROL = 8
        MBUTTON = 16
        ALT = 32
    End Enum

    ''' <summary>The OLE data object interface.</summary>
    <ComImport(), Guid("0000010e-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IDataObject
        <PreserveSig()> Function GetData(ByRef format As FORMATETC, ByRef medium As STGMEDIUM) As Integer
        <PreserveSig()> Function GetDataHere(ByRef format As FORMATETC, ByRef medium As STGMEDIUM) As Integer
        <PreserveSig()> Function QueryGetData(ByRef format As FORMATETC) As Integer
        <PreserveSig()> Function GetCanonicalFormatEtc(ByRef formatIn As FORMATETC, ByRef formatOut As FORMATETC) As Integer
        <PreserveSig()> Function SetData(ByRef format As FORMATETC, ByRef medium As STGMEDIUM, ByVal release As Boolean) As Integer
        <PreserveSig()> Function EnumFormatEtc(ByVal direction As Integer, ByRef enumerator As IntPtr) As Integer
        <PreserveSig()> Function DAdvise(ByRef format As FORMATETC, ByVal advf As Integer, ByVal sink As IntPtr, ByRef connection As Integer) As Integer
        <PreserveSig()> Function DUnadvise(ByVal connection As Integer) As Integer
        <PreserveSig()> Function EnumDAdvise(ByRef enumerator As IntPtr) As Integer
    End Interface

    ''' <summary>The OLE drop target interface.</summary>
    <ComImport(), Guid("00000122-0000-0000-C000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)>
    Public Interface IDropTarget
        <PreserveSig()> Function DragEnter(ByVal pDataObj As IntPtr, ByVal grfKeyState As Integer, ByVal pt As POINT, ByRef pdwEffect As Integer) As Integer
        <PreserveSig()> Function DragOver(ByVal grfKeyState As Integer, ByVal pt As POINT, ByRef pdwEffect As Integer) As Integer
        <PreserveSig()> Function DragLeave() As Integer
        <PreserveSig()> Function DragDrop(ByVal pDataObj As IntPtr, ByVal grfKeyState As Integer, ByVal pt As POINT, ByRef pdwEffect As Integer) As Integer
    End Interface

End Namespace
