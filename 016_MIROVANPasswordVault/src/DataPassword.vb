Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports MIROVAN.PasswordVault, MIROVAN.UtilityLibrary


''' <summary>
''' The DataPassword Class
''' </summary>
<Serializable()> _
Public Class DataPassword

    Inherits DataPasswordBase

    ''' <summary>
    ''' Enumeration for Password Generator Character Template
    ''' </summary>
    <Flags()> _
    Public Enum CharPolicies
        ''' <summary>
        ''' Every flag is a separate power of two, so groups can be combined. All is zero, the
        ''' value with no bits set.
        ''' </summary>
        All = 0
        Letters = 1
        Numbers = 2
        Mixed_Case = 4
        Special = 8
    End Enum


    Private m_UserLogin As String
    Private m_Password As String
    Private m_Phrase As String
    Private m_CharPolicy As CharPolicies
    Private m_Email As String
    Private m_WebsiteUrl As String


    '***********************
    '* Public Properties
    '* ******************

    ''' <summary>
    ''' The UserLogin of the Password
    ''' </summary>
    <Category("Security Credentials"), _
     Description("The User Login for the Location."), _
     DisplayName("User Login")> _
     Public Property UserLogin() As String
        Get
            Return m_UserLogin
        End Get
        Set(ByVal value As String)
            m_UserLogin = value
        End Set
    End Property

    ''' <summary>
    ''' The Password String
    ''' </summary>
    <Category("Security Credentials"), _
     Description("The Data Password String."), _
     DisplayName("Password"), _
     PasswordPropertyText(True), _
     XmlIgnore()> _
            Public Property Password() As String
        Get
            ' PasswordPropertyText masks this value in the property grid. XmlIgnore keeps the
            ' plain text out of the saved file.
            Return m_Password
        End Get
        Set(ByVal value As String)
            m_Password = value
        End Set
    End Property


    ''' <summary>
    ''' The Password Character Policy
    ''' </summary>
    <Category("Security Credentials"), _
     Description("The Data Password Character Policy."), _
     DisplayName("Character Policy"), _
     Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor)), _
     RefreshProperties(RefreshProperties.All)> _
    Public Property CharPolicy() As CharPolicies
        Get
            ' RefreshProperties.All makes the grid read every property again after this one
            ' changes.
            Return m_CharPolicy
        End Get
        Set(ByVal value As CharPolicies)
            m_CharPolicy = value
        End Set
    End Property

    ''' <summary>
    ''' The Password Phrase String
    ''' </summary>
    <Category("Security Credentials"), _
     Description("The Data Password optional Phrase String."), _
     DisplayName("Phrase"), XmlIgnore()> _
    Public Property Phrase() As String
        Get
            ' The plain phrase is never serialized; PhraseString carries it.
            Return m_Phrase
        End Get
        Set(ByVal value As String)
            m_Phrase = value
        End Set
    End Property

    ''' <summary>
    ''' The PasswordString Property
    ''' </summary>
    <Browsable(False), _
    XmlElement("PasswordString")> _
    Public Property PasswordString() As String
        Get
            ' Every read encrypts the current Password with KeyString. Saving to XML therefore
            ' writes only this encrypted text, never the plain Password, which is XmlIgnore.
            Return BaseToString(EncryptString(KeyString, Me.Password))
        End Get
        Set(ByVal value As String)
            ' On load the stored text is turned back by StringToBase and decrypted into
            ' Password. It must use the same KeyString that encrypted it.
            Me.Password = DecryptString(KeyString, StringToBase(value))
        End Set
    End Property

    ''' <summary>
    ''' The PhraseString Property
    ''' </summary>
    <Browsable(False), _
     XmlElement("PhraseString")> _
Public Property PhraseString() As String
        Get
            ' Phrase gets the same treatment as Password: it is encrypted on read, and this
            ' element is the only place it is saved.
            Return BaseToString(EncryptString(KeyString, Me.Phrase))
        End Get
        Set(ByVal value As String)
            ' The decrypted value goes through the Phrase property, so anything added to that
            ' setter also runs on load.
            Me.Phrase = DecryptString(KeyString, StringToBase(value))
        End Set
    End Property


    ''' <summary>
    ''' The Email Property
    ''' </summary>
    <Category("Security Credentials"), _
     Description("The EMail for the Password Location."), _
     DisplayName("EMail")> _
    Public Property EMail() As String
        Get
            Return m_Email
        End Get
        Set(ByVal value As String)
            m_Email = value
        End Set
    End Property

    ''' <summary>
    ''' The WebSiteUrl Property
    ''' </summary>
    <Category("Security Credentials"), _
     Description("The Website URL for the Password Location."), _
     DisplayName("Website URL")> _
     Public Property WebsiteURL() As String
        Get
            Return m_WebsiteUrl
        End Get
        Set(ByVal value As String)
            m_WebsiteUrl = value
        End Set
    End Property

#Region " Password Generator "

    Public Shared Function GeneratePassword(ByVal PasswordLength As Integer, _
    Optional ByVal Letters As Boolean = True, _
    Optional ByVal Numbers As Boolean = True, _
    Optional ByVal LettersMixedCase As Boolean = True, _
    Optional ByVal SpecialChars As Boolean = True) As String

        '***********************
        '* Description
        '* ******************** 
        '* Provides a Random Password String Value.
        '* 
        '* Specify the Number of Characters in the Password
        '* 
        '* The other Arguments allow choosing the types of Characters that can be included
        '* in the Password. If True (default for all), the Password will contain these
        '* different Types of Characters.
        '*
        '************************
        '* Parameters:
        '*  PasswordLength (Integer): Length of the Password, specifying the number of
        '*          Characters in the Password
        '*  Letters (Boolean): (Optional, Default=True) True to include Letters (A..Z)
        '*  Numbers (Boolean): (Optional, Default=True) True to include Numbers (0..9)
        '*  LittersMixedCase (Boolean): (Optional, Default=True) True to include Letters
        '*          with MIXED Case (a..z, A..Z)
        '*  SpecialChars (Boolean): (Optional, Default=True) True to include Special
        '*          Characters: (~,!,#,$,%,^,&,*,?,-,+,=)
        '*
        '************************
        '* Returns:
        '*	String Value containing the New Password
        '************************
        Const PasswordChars_LettersSmallCaps As String = "abcdefghijklmnopqrstuvwxyz"
        Const PasswordChars_LettersLargeCaps As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ"
        Const PasswordChars_Numbers As String = "1234567890"
        Const PasswordChars_Special As String = "~!#$%^&*?-+="
        Dim T As Integer
        Dim PasswordCharsRandom As String

        ' Determine the Characters to Include
        PasswordCharsRandom = String.Empty
        T = 0
        If Letters = True Then
            PasswordCharsRandom += PasswordChars_LettersSmallCaps
            T += 1
        End If
        If Numbers = True Then
            PasswordCharsRandom += PasswordChars_Numbers
            T += 1
        End If
        ' This adds only the upper-case letters. Lower case comes from the Letters flag, so
        ' mixed case needs both flags.
        If LettersMixedCase = True Then
            PasswordCharsRandom += PasswordChars_LettersLargeCaps
            T += 1
        End If
        If SpecialChars = True Then
            PasswordCharsRandom += PasswordChars_Special
            T += 1
        End If
        ' T counts the chosen groups. Throwing here, before the loop, stops a Mod by a
        ' zero-length pool.
        If T = 0 Then Throw New ArgumentException("No character categories specified")

        ' Get the length of the number of characters
        Dim PasswordCharsRandomLength As Integer = PasswordCharsRandom.Length

        'Generate a new password of given length
        Dim NewPassword As String = String.Empty
        ' The loop runs PasswordLength times, so a length of zero or less returns an empty
        ' string.
        Dim I As Integer = PasswordLength
        Do While I > 0
            ' GetRandomInt is never negative, so the Mod result always lies from 0 to
            ' PasswordCharsRandomLength - 1. With all four groups on, the pool holds 26 + 10 +
            ' 26 + 12 = 74 characters.
            NewPassword += PasswordCharsRandom.Chars(GetRandomInt() Mod _
                           PasswordCharsRandomLength)
            I -= 1
        Loop

        Return NewPassword
    End Function

    ''' <summary>
    ''' Returns a non-negative cryptographically random Integer.
    ''' </summary>
    Public Shared Function GetRandomInt() As Integer
        Dim RandomBytes(3) As Byte
        ' Each call builds and disposes its own provider and takes four fresh bytes, so calls
        ' share no state.
        Using Rng As New RNGCryptoServiceProvider()
            Rng.GetBytes(RandomBytes)
        End Using
        ' Masking with Integer.MaxValue clears the sign bit, so the result runs from 0 to
        ' 2147483647. The callers' Mod then never yields a negative index.
        Return BitConverter.ToInt32(RandomBytes, 0) And Integer.MaxValue
    End Function

#End Region


End Class


''' <summary>
''' The DataPasswordBase Base Class
''' </summary>
<Serializable(), _
 XmlInclude(GetType(DataPasswordFolder)), _
 XmlInclude(GetType(DataPassword))> _
Public Class DataPasswordBase

    Inherits EngineClassBase

    '***********************
    '* Private Data Members
    '* ******************** 
    Private m_Name As String
    Private m_Description As String
    Private m_Reference As String
    Private m_Notes As String
    Private m_GUID As String
    Private m_CreatedBy As String
    Private m_ModifiedBy As String
    Private m_CreatedDate As DateTime
    Private m_ModifiedDate As DateTime
    Private m_Parent As DataPasswordBase

    '***********************
    '* Public Properties
    '* ******************** 
    ''' <summary>
    ''' The Parent Property - Used when Adding a Child object to the FolderList SortedList.
    ''' </summary>
    ''' <remarks>Does not get Exported, Serialized or Displayed in Property Grid.</remarks>
    <XmlIgnore(), _
     Browsable(False)> _
    Public Property Parent() As DataPasswordBase
        Get
            ' Set when a child is added to a folder. It is not saved, so after loading it
            ' stays Nothing until something assigns it again.
            Return m_Parent
        End Get
        Set(ByVal value As DataPasswordBase)
            m_Parent = value
        End Set
    End Property

    ''' <summary>
    ''' The Password Item Name
    ''' </summary>
    <Category("Security Details"), _
     Description("The Data Password Item Name."), _
     DisplayName("Name")> _
    Public Property Name() As String
        Get
            Return m_Name

        End Get
        Set(ByVal Value As String)
            m_Name = Value
        End Set
    End Property

    ''' <summary>
    ''' The Password Item Description
    ''' </summary>
    <Category("Security Details"), _
     Description("The Description for the Data Password Item."), _
     DisplayName("Description")> _
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property


    ''' <summary>
    ''' The Password Item Reference
    ''' </summary>
    <Category("Security Details"), _
     Description("The Reference for the Data Password Item.")> _
    Public Property Reference() As String
        Get
            Return m_Reference
        End Get
        Set(ByVal Value As String)
            m_Reference = Value
        End Set
    End Property

    ''' <summary>
    ''' The Password Item Notes
    ''' </summary>
    <Category("Security Details"), _
     Description("The Data Password Item Notes."), _
     DisplayName("Notes"), _
     Editor(GetType(MultiLineTextEditor), GetType(UITypeEditor))> _
    Public Property Notes() As String
        Get
            Return m_Notes
        End Get
        Set(ByVal Value As String)
            m_Notes = Value
        End Set
    End Property

    ''' <summary>
    ''' The Password Item GUID (Global Unique Identifier) Property
    ''' </summary>
    <Category("Security Details"), _
     Description("The GUID (Global Unique Identifier) for the Data Password Item."), _
     DisplayName("GUID"), _
     [ReadOnly](True), _
     Browsable(True)> _
    Public Property GUID() As String
        Get
            ' ReadOnly only blocks editing in the property grid. The public setter stays so
            ' XmlSerializer can restore the value on load.
            Return m_GUID
        End Get
        Set(ByVal Value As String)
            m_GUID = Value
        End Set
    End Property
    ''' <summary>
    ''' The Created By Property
    ''' </summary>
    <Category("Security Details"), _
    Description("The Creator of the Data Password Item."), _
    DisplayName("Created By"), _
    [ReadOnly](True)> _
   Public Property CreatedBy() As String
        Get
            ' Shown read-only in the grid, but still set through code and deserialization.
            Return m_CreatedBy
        End Get
        Set(ByVal Value As String)
            m_CreatedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' The Created Date Property
    ''' </summary>
    <Category("Security Details"), _
     Description("The Created Date of the Data Password Item."), _
     DisplayName("Created Date"), _
     [ReadOnly](True)> _
    Public Property CreatedDate() As DateTime
        Get
            ' A DateTime that was never set holds DateTime.MinValue, not Nothing.
            Return m_CreatedDate
        End Get
        Set(ByVal Value As DateTime)
            m_CreatedDate = Value
        End Set
    End Property
    ''' <summary>
    ''' The Modified By Property
    ''' </summary>
    <Category("Security Details"), _
     Description("The Modifier of the Data Password Item."), _
     DisplayName("Modified By"), _
     [ReadOnly](True)> _
    Public Property ModifiedBy() As String
        Get
            Return m_ModifiedBy
        End Get
        Set(ByVal Value As String)
            m_ModifiedBy = Value
        End Set
    End Property
    ''' <summary>
    ''' The Modified Date Property
    ''' </summary>
    <Category("Security Details"), _
     Description("The Modified Date of the Data Password Item."), _
     DisplayName("Modified Date"), _
     [ReadOnly](True)> _
    Public Property ModifiedDate() As DateTime
        Get
            Return m_ModifiedDate
        End Get
        Set(ByVal Value As DateTime)
            m_ModifiedDate = Value
        End Set
    End Property

    ''' <summary>
    ''' The Type Name Property
    ''' </summary>
    <XmlIgnore(), _
     Category("Security Details"), _
     Description("The Type Name of the Data Password Item."), _
     DisplayName("Type Name"), _
     [ReadOnly](True)> _
   Public ReadOnly Property TypeName() As String
        Get
            ' Returns the full type name, namespace included, so it tells a folder from a
            ' password entry. It is XmlIgnore and has no setter, so it is rebuilt from the
            ' runtime type each time.
            Return Me.GetType.ToString
        End Get
    End Property


    '***********************
    '* Public Methods 
    '* ******************** 
    Public Function IsValid() As Boolean
        Return True
    End Function

End Class
