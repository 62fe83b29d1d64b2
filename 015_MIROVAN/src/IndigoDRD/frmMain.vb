Imports MIROVAN.DataReportDesigner

Namespace IndigoDRD
Public Class frmMain

    Dim mAppUI As AppUI
    Public Property AppUI() As AppUI
        Get
            Return mAppUI
        End Get
        Set(value As AppUI)
            mAppUI = value
        End Set
    End Property
    Public WithEvents FormHandler As FormHandler
    ''' <summary>
    ''' The first call creates the window handle and forces value to False, so the form starts
    ''' hidden while the tray icon and its menu still work. Later calls pass value through
    ''' unchanged.
    ''' </summary>
    Protected Overrides Sub SetVisibleCore(ByVal value As Boolean)
        If Not Me.IsHandleCreated Then
            CreateHandle()
            value = False
        End If

        MyBase.SetVisibleCore(value)
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Ends the program: FormHandler raises AppClosed, the tray icon goes and this main form
    ''' closes, with which the program ends.
    ''' </summary>
    Public Sub CheckCloseApp(Optional ByVal bForce As Boolean = False, Optional ByVal bQuiet As Boolean = False)
        FormHandler.OnAppClosed()
        Me.TrayIcon.Visible = False
        Me.Close()
    End Sub

    Private Sub OnStartUp()

    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Me.Hide()
        Application.DoEvents()

    End Sub

    Private Sub Form1_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        Me.Hide()
    End Sub

    Public Sub InitComponents()

    End Sub

    ''' <summary>
    ''' Hovering over the item opens its submenu.
    ''' </summary>
    Private Sub OpenToolsPopupMenuItem_MouseEnter(sender As Object, e As EventArgs) Handles OpenToolsPopupMenuItem.MouseEnter
        Me.OpenToolsPopupMenuItem.ShowDropDown()
    End Sub

    ''' <summary>
    ''' Leaving the menu strip closes the submenu that hovering opened, unless the pointer moved into that submenu.
    ''' </summary>
    Private Sub PopUpContextMenuStrip_MouseLeave(sender As Object, e As EventArgs) Handles PopUpContextMenuStrip.MouseLeave
        If Not Me.OpenToolsPopupMenuItem.DropDown.Bounds.Contains(Control.MousePosition) Then
            Me.OpenToolsPopupMenuItem.HideDropDown()
        End If
    End Sub

    Private Sub ReportDesignerPopupMenuItem_Click(sender As Object, e As EventArgs) Handles ReportDesignerPopupMenuItem.Click
        ' OpenReportDesigner is Shared, so the call goes to the class and needs no FormHandler object.
        Me.FormHandler.OpenReportDesigner(False)
    End Sub

    Private Sub ReportManagerPopupMenuItem_Click(sender As Object, e As EventArgs) Handles ReportManagerPopupMenuItem.Click
        Me.FormHandler.OpenReports(False)
    End Sub

    Private Sub ExitApplicationPopupMenuItem_Click(sender As Object, e As EventArgs) Handles ExitApplicationPopupMenuItem.Click
        CheckCloseApp()
    End Sub

End Class
End Namespace
