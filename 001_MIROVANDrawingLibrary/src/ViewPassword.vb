Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Plaintext holder that EncryptionBase refreshes on each Password read or write; the expandable
''' converter lets the grid open it and show Password read-only.
''' </summary>
<TypeConverterAttribute(GetType(ExpandableObjectConverter))> _
Public Class ViewPasswordBase

    Public Sub New()
    End Sub

    Public Sub New(Password As String)
        Me.Password = Password
    End Sub
    <RefreshProperties(RefreshProperties.All), ReadOnlyAttribute(True), CategoryAttribute("Data Encryption"), DisplayNameAttribute("Password"), DescriptionAttribute("View the Encryption Password used for AES Key Generation.")>
    Public Property Password() As String
        Get
            Return m_Password
        End Get
        Set
            m_Password = Value
        End Set
    End Property
    Private m_Password As String
    ''' <summary>
    ''' The collapsed grid text shows only the length, e.g. "secret" gives "6 Char(s)" and Nothing
    ''' gives "0 Char(s)".
    ''' </summary>
    Public Overrides Function ToString() As String
        If Not String.IsNullOrEmpty(Password) Then
            Return Password.Length.ToString + " Char(s)"
        End If
        Return ("0") + " Char(s)"
    End Function

End Class

''' <summary>
''' Adds read-only Quality and Length to the plaintext holder for display in the grid.
''' </summary>
<TypeConverterAttribute(GetType(ExpandableObjectConverter))>
Public Class ViewPassword
    Inherits ViewPasswordBase

    Public Sub New()
        'for serializer
    End Sub
    Public Sub New(Password As String)
        MyBase.New(Password)
    End Sub
#Region "Properties"

    <DescriptionAttribute("The Key Quality of the Data Encryption Password (0 to 100) rating."), DisplayNameAttribute("Quality"), CategoryAttribute("Data Encryption"), ReadOnlyAttribute(True), XmlIgnore()> _
    Public ReadOnly Property Quality() As Integer
        Get
            ' Uses the same scoring as EncryptionBase, so passwords under five characters rate 0.
            Return EncryptionBase.GetPasswordQuality(Password)
        End Get

    End Property
    <DescriptionAttribute("The Length of the Data Encryption Password."), DisplayNameAttribute("Length"), CategoryAttribute("Data Encryption"), ReadOnlyAttribute(True), XmlIgnore()>
    Public ReadOnly Property Length() As Integer
        Get
            ' Nothing or empty reports 0 rather than calling Length on a missing string.
            If Not [String].IsNullOrEmpty(Password) Then
                Return Password.Length
            End If
            Return 0
        End Get

    End Property
#End Region
End Class
