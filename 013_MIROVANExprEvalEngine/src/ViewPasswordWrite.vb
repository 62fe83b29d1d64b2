Imports System.ComponentModel

<LicenseProvider(GetType(ProtectedLicenseProvider))> _
<TypeConverter(GetType(ViewPasswordWritePropertiesConverter))> Public Class ViewPasswordWrite : Inherits ViewPassword

    Shared Sub New()
        LicenseManager.Validate(GetType(ViewPasswordWrite))
    End Sub

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal Value As String)
        MyBase.New(Value)
    End Sub

    ''' <summary>
    ''' Shows a summary instead of the text: "abc" gives "Password[Length-3, Quality-1]".
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim Current As String = Password
        ' Nothing is treated as "", giving "Password[Length-0, Quality-0]".
        If Current Is Nothing Then Current = String.Empty
        Return "Password[Length-" & Current.Length & ", Quality-" & EncryptionBase.GetPasswordQuality(Current) & "]"
    End Function
End Class
