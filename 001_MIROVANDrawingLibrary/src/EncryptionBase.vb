Imports System
Imports System.Text
Imports System.ComponentModel
Imports System.Xml.Serialization

''' <summary>
''' Keeps one password only in encrypted form: the Password setter stores ciphertext in
''' EncryptedPassword, the getter decrypts it on each read, and a plaintext copy in ViewPassword
''' feeds the property grid.
''' </summary>
<Serializable, TypeConverterAttribute(GetType(EncryptionBasePropertiesConverter)), PasswordPropertyTextAttribute(True)> _
Public Class EncryptionBase

    Public Sub New()
        'for serializer
    End Sub


    ''' <summary>
    ''' Goes through the Password setter, so the ciphertext becomes the encryption of an empty
    ''' string and the view copy is emptied as well.
    ''' </summary>
    Public Sub Clear()
        Password = [String].Empty
    End Sub



#Region "ASSIGN Password"

    ''' <summary>
    ''' NonSerialized keeps the plaintext copy out of binary output; after binary deserialization
    ''' this field is Nothing, which the ViewPassword getter repairs by creating a new instance.
    ''' </summary>
    <NonSerialized()> _
    Private m_ViewPassword As New ViewPasswordBase

    ''' <summary>
    ''' XmlIgnore leaves only EncryptedPassword in XML output; RefreshProperties.All makes the grid
    ''' re-read Length, Quality and View Password after an edit.
    ''' </summary>
    <PasswordPropertyTextAttribute(True), CategoryAttribute("Data Encryption"), XmlIgnore(), DisplayNameAttribute("Password"), DescriptionAttribute("The Encryption Password used for AES Key Generation."), RefreshProperties(RefreshProperties.All)> _
    Public Property Password() As String
        Get
            ' Decrypts with the default key on every read and refreshes the view copy; a
            ' decryption failure yields an empty string instead of an exception.
            ViewPassword.Password = EncryptionBase.DecryptData(EncryptedPassword, "")
            Return ViewPassword.Password
        End Get
        Set(ByVal value As String)
            EncryptedPassword = EncryptionBase.EncryptData(value, "")
            ViewPassword.Password = value
        End Set
    End Property

#End Region

    <XmlIgnore(), DescriptionAttribute("View the Encryption Password used for AES Key Generation."), DisplayNameAttribute("View Password"), CategoryAttribute("Data Encryption"), RefreshProperties(RefreshProperties.All)> _
    Public ReadOnly Property ViewPassword() As ViewPasswordBase
        Get
            If m_ViewPassword Is Nothing Then m_ViewPassword = New ViewPasswordBase
            Return m_ViewPassword
        End Get
    End Property
    ''' <summary>
    ''' Ciphertext backing field; of the two password fields it is the one binary serialization
    ''' writes, and its public property, hidden from the grid, is what XML serialization writes.
    ''' </summary>
    Private _EncryptedPassword As String
    <BrowsableAttribute(False)> _
    Public Property EncryptedPassword() As String
        Get
            Return _EncryptedPassword
        End Get
        Set(ByVal value As String)
            _EncryptedPassword = value
        End Set
    End Property

    <DescriptionAttribute("The Length of the Data Encryption Password."), DisplayNameAttribute("Length"), CategoryAttribute("Data Encryption"), ReadOnlyAttribute(True), XmlIgnore()> _
    Public ReadOnly Property Length() As Integer
        Get
            ' Reads Password twice, so one Length read can decrypt twice.
            If [String].IsNullOrEmpty(Password) Then
                Return 0
            Else
                Return Password.Length
            End If
        End Get
    End Property


    <DescriptionAttribute("The Key Quality of the Data Encryption Password (0 to 100) rating."), DisplayNameAttribute("Quality"), CategoryAttribute("Data Encryption"), ReadOnlyAttribute(True), XmlIgnore()> _
    Public ReadOnly Property Quality() As Integer
        Get
            Return GetPasswordQuality([Password])
        End Get

    End Property

    Public Function CopyObject() As EncryptionBase
        Dim retval As EncryptionBase = Nothing
        ' MemberwiseClone alone would leave both objects sharing one ViewPasswordBase, so the copy
        ' gets its own instance holding the same plaintext.
        retval = DirectCast(Me.MemberwiseClone(), EncryptionBase)
        retval.m_ViewPassword = New ViewPasswordBase
        retval.m_ViewPassword.Password = ViewPassword.Password
        Return retval
    End Function

    ''' <summary>
    ''' Scores a key from 0 to 100: four points per character, then one 1.5 multiplier each for
    ''' mixed case, a digit alongside letters, and a special character, capped at 100. E.g.
    ''' "Passw0rd!" has 9 characters for 36, then 54, 81, and over 100, so 100; "abcdefgh" stays 32.
    ''' </summary>
    Public Shared Function GetPasswordQuality(ByVal aKey As [String]) As Integer
        Dim intKeyLen As Integer = 0
        Dim intKeyScore As Integer = 0
        Dim blnNbrs As Boolean = Nothing
        Dim blnLetAsc As Boolean = Nothing
        Dim blnHasSimpleSeq As Boolean = Nothing
        Dim i As Integer = Nothing
        Dim J As Integer = Nothing
        ' Keys shorter than five characters, Nothing included, return False, which converts to 0.
        If (Len(aKey) < 5) Then
            Return False
        End If
        intKeyLen = Len(aKey)
        intKeyScore = intKeyLen * 4

        ' Rejects keys that are one block repeated: for each block size i up to half the length,
        ' the inner loop compares each following i-character chunk with the first, and the flag
        ' turns True on the first mismatch. If every chunk matches, as with "ababab" at i = 2, the
        ' loop stops and the key scores 0.
        For i = 1 To CInt(Int(Len(aKey) / 2))
            blnHasSimpleSeq = False

            For J = (i + 1) To Len(aKey) Step i
                If (Mid(aKey, 1, i) <> Mid(aKey, J, i)) Then
                    blnHasSimpleSeq = True
                    Exit For
                End If
            Next

            If Not blnHasSimpleSeq Then
                Exit For
            End If
        Next

        If Not blnHasSimpleSeq Then
            Return False
        End If

        'ASSIGN points for having upper and lower case.
        For i = 1 To Len(aKey)

            ' blnLetAsc is set by codes 65-90 (A-Z) and blnNbrs by codes 97-122 (a-z); the bonus
            ' below needs both.
            If (Asc(Mid(aKey, i, 1)) > 64) And
                (Asc(Mid(aKey, i, 1)) < 91) Then
                blnLetAsc = True
            End If

            If (Asc(Mid(aKey, i, 1)) > 96) And
                (Asc(Mid(aKey, i, 1)) < 123) Then
                blnNbrs = True
            End If

        Next

        If (blnLetAsc And blnNbrs) Then
            ' intKeyScore is an Integer, so each 1.5 multiply is rounded back to a whole number,
            ' e.g. 25 * 1.5 = 37.5 is stored as 38.
            intKeyScore *= 1.5
        End If

        'ASSIGN points for having numbers AND letters.
        For i = 1 To Len(aKey)

            ' Only the first digit is examined: the loop exits there and applies the bonus once if
            ' either letter flag is set.
            If (Asc(Mid(aKey, i, 1)) > 47) And
                (Asc(Mid(aKey, i, 1)) < 58) Then
                If (blnLetAsc <> False) Or
                    (blnNbrs <> False) Then
                    intKeyScore *= 1.5
                End If
                Exit For
            End If
        Next

        'ASSIGN points for having special characters.
        For i = 1 To Len(aKey)
            ' And binds tighter than Or, so this matches codes below 48, above 122, or 58-64; the
            ' codes 91-96 between the letter ranges do not count.
            If (Asc(Mid(aKey, i, 1)) < 48) Or
                (Asc(Mid(aKey, i, 1)) > 122) Or
                (Asc(Mid(aKey, i, 1)) > 57) And
                (Asc(Mid(aKey, i, 1)) < 65) Then
                intKeyScore *= 1.5
                Exit For
            End If

        Next

        'MAKE the key quality score a hundred 
        'if the score is higher than a 100.
        If (intKeyScore > 100) Then
            intKeyScore = 100
        End If
        Return Int(intKeyScore)
    End Function
#Region "Data Encrypting"
    Public Shared Function EncryptData(ByVal Data As String, Optional Password As String = "") As String
        Dim res As String = ""
        Try
            Dim ThisCryptlib As Cryptography = New Cryptography()
            ThisCryptlib.EncryptionAlgorithm = Cryptography.Algorithm.AES256
            ' An empty or Nothing password falls back to a built-in default string, which is the
            ' key Password uses because it passes an empty one.
            ThisCryptlib.Password = If(String.IsNullOrEmpty(Password), "<DEFAULT-ENCRYPTION-PASSWORD>", Password)
            ThisCryptlib.Encoding = Cryptography.EncodingType.BASE_64 'change Encoding if desired
            res = ThisCryptlib.EncryptString(Data)
        Catch ex As Exception
            ' Any exception from the library is caught and turned into an empty string.
            res = [String].Empty
        End Try
        Return res
    End Function
    Public Shared Function DecryptData(ByVal Data As String, Optional Password As String = "") As String
        Dim res As String = ""
        Try
            Dim ThisCryptlib As New Cryptography
            ThisCryptlib.EncryptionAlgorithm = Cryptography.Algorithm.AES256
            ThisCryptlib.Password = If(String.IsNullOrEmpty(Password), "<DEFAULT-ENCRYPTION-PASSWORD>", Password) 'change your password here, 
            ThisCryptlib.Encoding = Cryptography.EncodingType.BASE_64 'change Encoding if desired
            res = ThisCryptlib.DecryptString(Data)
        Catch ex As Exception
            res = [String].Empty
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Byte-array variant with the same key fallback; on failure it returns Nothing rather than an
    ''' empty array.
    ''' </summary>
    Public Shared Function EncryptData(ByVal Data As Byte(), Optional Password As String = "") As Byte()
        Dim res() As Byte = Nothing
        Try
            Dim ThisCryptlib As Cryptography = New Cryptography()
            ThisCryptlib.EncryptionAlgorithm = Cryptography.Algorithm.AES256
            ThisCryptlib.Password = If(String.IsNullOrEmpty(Password), "<DEFAULT-ENCRYPTION-PASSWORD>", Password)
            ThisCryptlib.Encoding = Cryptography.EncodingType.BASE_64 'change Encoding if desired
            res = ThisCryptlib.Encrypt(Data)
        Catch ex As Exception
            res = Nothing
        End Try
        Return res
    End Function
    ''' <summary>
    ''' Same key fallback as the other overloads; any failure returns Nothing.
    ''' </summary>
    Public Shared Function DecryptData(ByVal Data As Byte(), Optional Password As String = "") As Byte()
        Dim res() As Byte = Nothing
        Try
            Dim ThisCryptlib As New Cryptography
            ThisCryptlib.EncryptionAlgorithm = Cryptography.Algorithm.AES256
            ThisCryptlib.Password = If(String.IsNullOrEmpty(Password), "<DEFAULT-ENCRYPTION-PASSWORD>", Password) 'change your password here, 
            ThisCryptlib.Encoding = Cryptography.EncodingType.BASE_64 'change Encoding if desired
            res = ThisCryptlib.Decrypt(Data)
        Catch ex As Exception
            res = Nothing
        End Try
        Return res
    End Function
#End Region

End Class
