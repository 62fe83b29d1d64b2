Imports System.Reflection
Imports System.Windows.Forms
Imports MIROVAN.DataReportDesigner

''' <summary>
''' IndigoDRD's start, its tray menu and its report manager, started as the program starts them.
''' </summary>
Public Class Issue23IndigoDRDTests
    Inherits LicensedTest

    Private Shared ReadOnly Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>
    ''' Makes the program's own application object and has it create its main form and splash.
    ''' </summary>
    Private Shared Function StartForms() As Tuple(Of Global.MIROVAN.IndigoDRD.frmMain, Form)
        Dim program As Assembly = GetType(Global.MIROVAN.IndigoDRD.frmMain).Assembly
        Dim appType As Type = program.GetType("MIROVAN.My.MyApplication", True)
        Dim app As Object = Activator.CreateInstance(appType, True)
        appType.GetMethod("OnCreateMainForm", Flags).Invoke(app, Nothing)
        appType.GetMethod("OnCreateSplashScreen", Flags).Invoke(app, Nothing)
        Return Tuple.Create(TryCast(appType.GetProperty("MainForm", Flags).GetValue(app), Global.MIROVAN.IndigoDRD.frmMain),
                            TryCast(appType.GetProperty("SplashScreen", Flags).GetValue(app), Form))
    End Function

    Private Shared Function Field(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return CType(owner.GetType().GetProperty(name, Flags).GetValue(owner), T)
    End Function

    Private Shared Sub PumpUntil(ByVal condition As Func(Of Boolean), ByVal seconds As Double)
        Dim stopAt As Date = Date.Now.AddSeconds(seconds)
        Do While Not condition() AndAlso Date.Now < stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' The splash shows the program's name, version and copyright from the application's
    ''' information, and closes by itself after its time while the tray form stays hidden.
    ''' </summary>
    <Fact>
    Public Sub Splash_ShowsNameVersionCopyrightAndClosesByItself()
        Dim forms = StartForms()
        Dim splash As Form = forms.Item2
        Try
            forms.Item1.Show()
            splash.Show()
            Dim info As New Microsoft.VisualBasic.ApplicationServices.AssemblyInfo(If(Assembly.GetEntryAssembly(), splash.GetType().Assembly))
            Assert.Equal(info.ProductName, Field(Of Label)(splash, "lblProductName").Text)
            Assert.Equal("Version " & info.Version.ToString(), Field(Of Label)(splash, "lblVersion").Text)
            Assert.Equal(info.Copyright, Field(Of Label)(splash, "lblCopyright").Text)
            Assert.True(splash.Visible)
            PumpUntil(Function() splash.IsDisposed, 10)
            Assert.True(splash.IsDisposed)
            Assert.False(forms.Item1.IsDisposed)
        Finally
            forms.Item1.Dispose()
            splash.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The tray's Exit Application raises FormHandler's AppClosed, takes the tray icon away and
    ''' closes the main form, which ends the program.
    ''' </summary>
    <Fact>
    Public Sub TrayExit_RaisesAppClosedAndClosesTheMainForm()
        Dim forms = StartForms()
        Dim main = forms.Item1
        Dim closed As Integer = 0
        Dim handler As FormHandler.AppClosedEventHandler = Sub() closed += 1
        AddHandler FormHandler.AppClosed, handler
        Try
            main.Show()
            main.ExitApplicationPopupMenuItem.PerformClick()
            Application.DoEvents()
            Assert.Equal(1, closed)
            Assert.False(main.TrayIcon.Visible)
            Assert.True(main.IsDisposed)
        Finally
            RemoveHandler FormHandler.AppClosed, handler
            main.Dispose()
            forms.Item2.Dispose()
        End Try
    End Sub

End Class
