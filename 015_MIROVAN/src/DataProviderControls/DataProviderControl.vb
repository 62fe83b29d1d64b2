' A base user control for provider-specific connection editors. Most members throw
' NotSupportedException until a subclass overrides them. Subclasses report edits by calling
' RaiseModified, which fires the Modified event. The protected ShowDialog helper lets a subclass
' show a connection string builder in a property dialog.
Imports MIROVAN
Namespace Global.DataProviderControls
<System.ComponentModel.ToolboxItem(False)> Partial Friend Class DataProviderControl
    Inherits System.Windows.Forms.UserControl

    Public Event Modified(ByVal sender As Object, ByVal e As System.EventArgs)

    <System.ComponentModel.Browsable(False)> Public Overridable ReadOnly Property DefaultTitle() As String
        Get
            Return "Test Connection"
        End Get
    End Property

    ''' <summary>
    ''' Reading gives an empty string, but setting throws unless a subclass overrides the property.
    ''' </summary>
    Public Overridable Property ConnectionString() As String
        Get
            Return ""
        End Get
        Set(ByVal Value As String)
            Throw New NotSupportedException(Resources.NotSupported)
        End Set
    End Property

    <System.ComponentModel.Category("Data")> Public Overridable ReadOnly Property ServerName() As String
        Get
            Throw New NotSupportedException(Resources.NotSupported)
        End Get
    End Property
    <System.ComponentModel.Category("Data")> Public Overridable ReadOnly Property DataBase() As String
        Get
            Throw New NotSupportedException(Resources.NotSupported)
        End Get
    End Property
    <System.ComponentModel.Category("Data")> Public Overridable ReadOnly Property UserID() As String
        Get
            Throw New NotSupportedException(Resources.NotSupported)
        End Get
    End Property
    <System.ComponentModel.Category("Data")> Public Overridable ReadOnly Property Password() As String
        Get
            Throw New NotSupportedException(Resources.NotSupported)
        End Get
    End Property

    ''' <summary>
    ''' Defaults to True, so a control without its own check never blocks a connection as invalid.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> Public Overridable ReadOnly Property IsValid() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Overridable ReadOnly Property ConnectionProperties() As System.Data.Common.DbConnectionStringBuilder
        Get
            Throw New NotSupportedException(Resources.NotSupported)
        End Get
    End Property

    ''' <summary>
    ''' A Visual Basic event can be raised only by its declaring class, so derived controls must
    ''' call this to fire Modified.
    ''' </summary>
    Public Sub RaiseModified()
        RaiseEvent Modified(Me, EventArgs.Empty)
    End Sub

    Public Overridable Sub ShowAdvancedProperties()
        Throw New NotSupportedException(Resources.NotSupported)
    End Sub

    ''' <summary>
    ''' The dialog edits the builder object passed in, and the reference itself is not reassigned
    ''' here. The dialog is disposed once its result is returned.
    ''' </summary>
    Protected Function ShowDialog(ByRef properties As System.Data.Common.DbConnectionStringBuilder) As DialogResult
        Using dialog As New UITypeEditorDialog(properties, True)
            Return dialog.ShowDialog()
        End Using
    End Function

    Public Overridable Function TestConnection() As Boolean
        Throw New NotSupportedException(Resources.NotSupported)
    End Function

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Fixed captions and messages for connection test results.
    ''' </summary>
    Public Const TestConnectionName As String = "Test Connection"
    Public Const ConnectionTestSucceeded As String = "Test Connection Succeeded :-)"
    Public Const ConnectionTestFailed As String = "Test Connection Failed! :-("
    Public Const ConnectionTestError As String = "Test Connection Error!"

    ''' <summary>
    ''' A shared field that is not read-only, so an assignment changes the default size for every
    ''' control that reads it.
    ''' </summary>
    Public Shared DefaultControlSize As New System.Drawing.Size(225, 175)

End Class
End Namespace
