Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Adds read-only Length and Quality rows beneath the viewable password when a PropertyGrid expands
''' it.
''' </summary>
<LicenseProvider(GetType(ProtectedLicenseProvider))> _
<TypeConverter(GetType(ExpandableObjectConverter))> Public Class ViewPassword : Inherits ViewPasswordBase

    Shared Sub New()
        LicenseManager.Validate(GetType(ViewPassword))
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Value As String)
        MyBase.New(Value)
    End Sub

    <Category("Data Encryption")>
    <Description("The Key Quality of the Data Encryption Password (0 to 100) rating.")>
    <DisplayName("Quality")>
    <XmlIgnore> <[ReadOnly](True)>
    Public ReadOnly Property Quality As Integer
        Get
            ' GetPasswordQuality scores Nothing or "" as 0 and lengths 1 to 5 as 1, so short
            ' values never show a high score.
            Return EncryptionBase.GetPasswordQuality(Password)
        End Get
    End Property

    <Category("Data Encryption")>
    <Description("The Length of the Data Encryption Password.")>
    <DisplayName("Length")>
    <XmlIgnore> <[ReadOnly](True)>
    Public ReadOnly Property Length As Integer
        Get
            ' Nothing counts as length 0 rather than throwing.
            Return If(Password Is Nothing, 0, Password.Length)
        End Get
    End Property
End Class
