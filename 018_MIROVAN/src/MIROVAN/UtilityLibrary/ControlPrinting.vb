#Region " Imports "

Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Runtime.InteropServices


#End Region

Namespace MIROVAN.UtilityLibrary
    <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Partial Public Class ControlPrinting
        Implements IDisposable

#Region " Internal Members "

        Private m_streamImage As Image

        ''' <summary>
        ''' Tracks the page being printed.
        ''' </summary>
        Private m_currentPageType As PrintState

        ''' <summary>
        ''' The starting location on the page.
        ''' </summary>
        Private m_startPrintingFrom As Point

        ''' <summary>
        ''' The top artificial y-coordinate that is used to position nodes on the screen bitmap.
        ''' </summary>
        Private m_nextYPosition As Int32

        ''' <summary>
        ''' The total height of the screen bitmap.
        ''' </summary>
        Private m_screenHeight As Integer

        ''' <summary>
        ''' The total width of the screen bitmap.
        ''' </summary>
        Private m_screenWidth As Integer

        ''' <summary>
        ''' The width of the printing page, after accounting for the left-right print margins.
        ''' </summary>
        Private m_printerWidth As Integer

        ''' <summary>
        ''' The header that will be printed in the page margins.
        ''' </summary>
        Private m_sourceHeader As String

        ''' <summary>
        ''' The printer document that will be used to send the printing instructions
        ''' </summary>
        Private m_printDocument As PrintDocument

        Private m_disposedValue As Boolean

#End Region

#Region " Native Methods "

        ''' <summary>
        ''' CreateCompatibleBitmap returns an unmanaged GDI bitmap handle. The garbage collector
        ''' does not track it.
        ''' </summary>
        <DllImport("gdi32.dll")> _
        Private Shared Function CreateCompatibleBitmap(ByVal hdc As IntPtr, ByVal width As Integer, ByVal height As Integer) As IntPtr
        End Function

        ''' <summary>
        ''' Every device context taken with GetDC must be handed back with ReleaseDC on the same
        ''' window handle. Common window DCs are a shared, limited resource.
        ''' </summary>
        <DllImport("user32.dll")> _
        Private Shared Function GetDC(ByVal hWnd As IntPtr) As IntPtr
        End Function

        <DllImport("user32.dll")> _
        Private Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal deviceContext As IntPtr) As Integer
        End Function

        <DllImport("user32.dll")> _
        Private Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As Integer) As IntPtr
        End Function

#End Region

#Region " Published Interface "

        Public Property Document() As PrintDocument
            Get

            End Get
            Set(ByVal value As PrintDocument)

            End Set
        End Property

#End Region

#Region " Object Control "

        Public Sub New()
            MyBase.New()

        End Sub

        ''' <summary>
        ''' Runs once per application domain, before the first instance or shared member is used. If
        ''' the licence check throws, the error surfaces as a TypeInitializationException, and every
        ''' later use of the type fails the same way.
        ''' </summary>
        Shared Sub New()
            LicenseManager.Validate(GetType(ControlPrinting))
        End Sub

#End Region

#Region " IDisposable Implementation "

        Public ReadOnly Property IsDisposed() As Boolean
            Get
                Return True
            End Get
        End Property

        Protected Overridable Sub Dispose(ByVal native As Boolean)

        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose

        End Sub

#End Region

#Region " Control Published " 'Public Methods "

        Public Sub PrintPreview(ByVal sourceTree As TreeView, Optional ByVal page As String = "")

        End Sub

        Public Sub Print(ByVal sourceTree As TreeView, Optional ByVal page As String = "")

        End Sub

#End Region

#Region " Control Implemented "

        Private Function GetControlScreenImage(ByVal xHwnd As IntPtr, ByVal width As Integer, ByVal height As Integer) As Image
            Return Nothing
        End Function

#End Region

#Region " Loading the Screen Image "

        Public Sub Load(ByVal sourceTree As TreeView)

        End Sub

        ''' <summary>
        ''' These handlers have no Handles clause, and m_printDocument is not declared WithEvents.
        ''' They run only once attached with AddHandler, and each AddHandler needs a matching
        ''' RemoveHandler.
        ''' </summary>
        Private Sub m_printDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

        End Sub

        Private Sub m_printDocument_EndPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs)

        End Sub

        Private Sub m_printDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

        End Sub

#End Region

    End Class
End Namespace
