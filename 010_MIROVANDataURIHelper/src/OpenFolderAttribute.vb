' Carries a ShowNewFolderButton flag, False unless set, which UIFilenameEditor looks up among a
' property's attributes next to the other dialog attributes.
Imports System.ComponentModel

<AttributeUsage(AttributeTargets.Property)> _
<LicenseProvider(GetType(DataURILicenseProvider))> _
Public Class OpenFolderAttribute
    Inherits Attribute

    Private mShowNewFolderButton As Boolean = False

    Public Property ShowNewFolderButton() As Boolean
        Get
            Return Me.mShowNewFolderButton
        End Get
        Set(ByVal value As Boolean)
            If Me.mShowNewFolderButton <> value Then
                Me.mShowNewFolderButton = value
            End If
        End Set
    End Property


    Public Sub New()
        Me.mShowNewFolderButton = False
    End Sub

    Public Sub New(ByVal ShowNewFolderButton As Boolean)
        Me.mShowNewFolderButton = ShowNewFolderButton
    End Sub

    ''' <summary>
    ''' Runs once before first use; if validation throws, the type cannot be used afterwards.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(OpenFolderAttribute))
    End Sub

End Class
