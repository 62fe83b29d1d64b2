' Defines the shared captions and messages and the overridable members of a connection-testing
' control that is hidden from the toolbox and licensed through the data store license provider.
' The connection details, the validity check, the builder and the test itself are Overridable, so
' a derived control can supply them. A test can end by calling TestResult with Nothing for success
' or with the caught exception for failure; TestResult raises ConnectionTested and warns the user
' on failure.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.ComponentModel.Design
Imports System.ComponentModel.LicenseProvider
Imports MIROVAN.UtilityLibrary
Imports MIROVAN.DataConnect.Core
Imports MIROVAN.DataConnect

<ToolboxItem(False)> _
<LicenseProvider(GetType(LicensingModel.DataStoreLicenseProvider))> Partial Friend Class ConnectionTestControl

    Private _DialogTitle As Object

    ''' <summary>
    ''' These are public constants, so their text is compiled into any caller that uses them;
    ''' TestResult itself uses only TestConnectionCaption and TestFailedMessage.
    ''' </summary>
    Public Const TestConnectionCaption As String = "Test Connection"
    Public Const TestSucceededMessage As String = "Test Connection Succeeded :-)"
    Public Const TestFailedMessage As String = "Test Connection Failed! :-("
    Public Const TestErrorMessage As String = "Test Connection Error!"

    ''' <summary>
    ''' Shadows hides the inherited DefaultSize by name with a shared field, so code that reaches
    ''' this control through a base-class reference still gets the base member.
    ''' </summary>
    Public Shared Shadows DefaultSize As Size

    Private _DialogBox As Object

    ''' <summary>
    ''' Raised by TestResult at the end of every test, whether the test succeeded or failed.
    ''' </summary>
    Public Event ConnectionTested()

    Public Sub ClearConnectionState()
    End Sub

    <Browsable(False)> Public Overridable ReadOnly Property DefaultTitle() As String
        Get
            Return Nothing
        End Get
    End Property

    Public Overridable Property ConnectionString() As String
        Get
            Return Nothing
        End Get
        Set(ByVal value As String)
        End Set
    End Property

    <Category("Data")> Public Overridable ReadOnly Property ServerName() As String
        Get
            Return Nothing
        End Get
    End Property

    <Category("Data")> Public Overridable ReadOnly Property DataBase() As String
        Get
            Return Nothing
        End Get
    End Property

    <Category("Data")> Public Overridable ReadOnly Property UserID() As String
        Get
            Return Nothing
        End Get
    End Property

    <Category("Data")> Public Overridable ReadOnly Property Password() As String
        Get
            Return Nothing
        End Get
    End Property

    <Browsable(False)> Public Overridable ReadOnly Property IsValid() As Boolean
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property ConnectionProperties() As DbConnectionStringBuilder
        Get
            Return Nothing
        End Get
    End Property

    Public Overridable Sub ShowAdvancedProperties()
    End Sub

    ''' <summary>
    ''' Because db is passed ByRef, the method may assign a different builder to the caller's own
    ''' variable.
    ''' </summary>
    Protected Function ShowConfigDialog(ByRef db As DbConnectionStringBuilder) As DialogResult
        Return DialogResult.None
    End Function

    Public Overridable Function TestConnection() As Boolean
        Return False
    End Function

    ''' <summary>
    ''' Ends a test: raises ConnectionTested and, when the test failed, tells the user why.
    ''' </summary>
    Protected Function TestResult(ByVal failure As Exception) As Boolean
        ' The event is raised before the outcome is checked, so handlers run on success and
        ' failure alike, and they run before any warning box appears.
        RaiseEvent ConnectionTested()
        If failure Is Nothing Then Return True
        ' The box is owned by this control. For an exception whose Message is "Login failed." it
        ' shows the failed message, a line break and then "Login failed.", under the Test
        ' Connection caption.
        MessageBox.Show(Me, TestFailedMessage & Environment.NewLine & failure.Message, TestConnectionCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Return False
    End Function

End Class
