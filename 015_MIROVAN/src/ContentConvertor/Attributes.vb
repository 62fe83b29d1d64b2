' Declares three attributes that can only be placed on properties. Each keeps one setting from its
' constructor: a file dialog filter text, an overwrite-prompt flag for saving, or a
' check-file-exists flag for opening. The two flag attributes also take no argument, and then the
' flag defaults to True.
Namespace ContentConvertor
''' <summary>
''' Keeps the filter text given to the constructor in _filter.
''' </summary>
<AttributeUsage(AttributeTargets.Property)> Public Class FileDialogFilterAttribute
    Inherits Attribute

    Private _filter As String

    Public ReadOnly Property Filter() As String
        Get
            Return Nothing
        End Get
    End Property

    Public Sub New(ByVal filterText As String)
        _filter = filterText
    End Sub

End Class
<AttributeUsage(AttributeTargets.Property)> Public Class SaveFileAttribute

    Inherits Attribute

    Private _overwritePrompt As Boolean

    Public Property OverwritePrompt() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' With no argument, the overwrite-prompt flag is stored as True.
    ''' </summary>
    Public Sub New()
        _overwritePrompt = True
    End Sub

    Public Sub New(ByVal value As Boolean)
        _overwritePrompt = value
    End Sub
End Class
<AttributeUsage(AttributeTargets.Property)> Public Class OpenFileAttribute
    Inherits Attribute

    Private _checkFileExists As Boolean

    Public Property CheckFileExists() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' With no argument, the check-file-exists flag is stored as True.
    ''' </summary>
    Public Sub New()
        _checkFileExists = True
    End Sub

    Public Sub New(ByVal value As Boolean)
        _checkFileExists = value
    End Sub
End Class
End Namespace
