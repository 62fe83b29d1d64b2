' Putting this on a property makes UIFilenameEditor open a SaveFileDialog instead of an
' OpenFileDialog. OverwritePrompt, True unless set, is copied onto that dialog; this matches the
' editor's own True when the attribute is absent.
Imports System.ComponentModel

<LicenseProvider(GetType(DataURILicenseProvider))> _
<AttributeUsage(AttributeTargets.Property)> _
Public Class SaveFileAttribute
    Inherits Attribute

    Private mOverwritePrompt As Boolean = True

    Public Property OverwritePrompt() As Boolean
        Get
            Return Me.mOverwritePrompt
        End Get
        Set(ByVal value As Boolean)
            If Me.mOverwritePrompt <> value Then
                Me.mOverwritePrompt = value
            End If
        End Set
    End Property

    Public Sub New()
        Me.mOverwritePrompt = True
    End Sub

    Public Sub New(ByVal OverwritePrompt As Boolean)
        Me.mOverwritePrompt = OverwritePrompt
    End Sub

    Shared Sub New()
        LicenseManager.Validate(GetType(SaveFileAttribute))
    End Sub

End Class
