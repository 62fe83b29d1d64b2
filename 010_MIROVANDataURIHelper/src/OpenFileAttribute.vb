' Marks a property so UIFilenameEditor copies its CheckFileExists onto the file dialog it opens.
' Without the attribute the editor uses False, the same default this class's field and
' parameterless constructor set.
Imports System.ComponentModel

<AttributeUsage(AttributeTargets.Property)> _
<LicenseProvider(GetType(DataURILicenseProvider))> _
Public Class OpenFileAttribute
    Inherits Attribute

    Private mCheckFileExists As Boolean = False

    Public Property CheckFileExists() As Boolean
        Get
            Return Me.mCheckFileExists
        End Get
        Set(ByVal value As Boolean)
            If Me.mCheckFileExists <> value Then
                Me.mCheckFileExists = value
            End If
        End Set
    End Property

    Public Sub New()
        Me.mCheckFileExists = False
    End Sub

    Public Sub New(ByVal CheckFileExists As Boolean)
        Me.mCheckFileExists = CheckFileExists
    End Sub

    ''' <summary>
    ''' Runs once before first use; if validation throws, the type cannot be used afterwards.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(OpenFileAttribute))
    End Sub

End Class
