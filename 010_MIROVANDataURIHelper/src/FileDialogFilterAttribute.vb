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
