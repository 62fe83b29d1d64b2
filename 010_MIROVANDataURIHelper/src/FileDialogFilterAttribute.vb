Imports System.ComponentModel

<LicenseProvider(GetType(DataURILicenseProvider))> _
<AttributeUsage(AttributeTargets.Property)> _
Public Class FileDialogFilterAttribute
    Inherits Attribute

    Private mFilter As String

    Public ReadOnly Property Filter() As String
        Get
            Return Me.mFilter
        End Get
    End Property

    ''' <summary>
    ''' Passed unchanged to FileDialog.Filter, which throws ArgumentException unless given as
    ''' "text|pattern" pairs.
    ''' </summary>
    Public Sub New(ByVal Filter As String)
        Me.mFilter = Filter
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(FileDialogFilterAttribute))
    End Sub

End Class

''' <summary>
''' Defaults that go with the file dialog filters of the builders.
''' </summary>
Public NotInheritable Class FileDialogFilter

    Private Sub New()
    End Sub

    ''' <summary>
    ''' The Arguments the script builders fall back to when a URI gives none they can use: the
    ''' same empty Arguments a new script builder starts with.
    ''' </summary>
    Public NotInheritable Class Defaults

        Private Sub New()
        End Sub

        Public Const ArgsOpen As String = ""
        Public Const ArgsSave As String = ""

    End Class

End Class
