' Remembers a form's window state, position and size between runs through Visual Basic's
' GetSetting and SaveSetting, keyed by the subclass's AppId and the form name. Save reads the form
' and writes five values, and Load reads them back and applies them to the same form. Subclasses
' must supply CompanyId and AppId. The shared Save and Load store single values keyed by
' Application.ProductName and the form's Name instead.
Imports System.Security.Cryptography
Namespace EnhControls
Public MustInherit Class FormSettings
    Private ownerForm As Windows.Forms.Form

    Protected MustOverride Function CompanyId() As String
    Protected MustOverride Function AppId() As String

    Public Property FormName() As String
    Public Property State() As Windows.Forms.FormWindowState
    Public Property Location() As Point
    Public Property Size() As Size

    Public Sub New(ByVal form As Windows.Forms.Form)
        ownerForm = form
        Me.FormName = form.Name
    End Sub
    ''' <summary>
    ''' Gives each instance its own section name, so two instances of one form class can keep
    ''' separate settings.
    ''' </summary>
    Public Sub New(ByVal form As Windows.Forms.Form, ByVal name As String)
        ownerForm = form
        Me.FormName = name
    End Sub

#Region " Encrypt / Decrypt "

    Private Function CreateCryptoProvider() As System.Security.Cryptography.RijndaelManaged
        Dim provider As New System.Security.Cryptography.RijndaelManaged()

        With provider
            'add custom values from within your project to set
            'the hash of the pass phrase
            .Key = SHA256.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(CompanyId() & AppId() & "PASS_PHRASE_PLACEHOLDER"))
            .IV = SHA256.Create().ComputeHash(System.Text.Encoding.UTF8.GetBytes(AppId() & CompanyId() & "IV_PLACEHOLDER")).Take(16).ToArray()
        End With

        Return provider
    End Function
#End Region

    ''' <summary>
    ''' Does nothing when no State was ever saved, so a first run keeps the form's own bounds. Other
    ''' missing values default to "0", and a stored value that is not numeric makes CInt throw.
    ''' Location and size are applied before the window state.
    ''' </summary>
    Public Sub Load()
        Dim stateText As String = GetSetting(AppId(), FormName, "State")
        If stateText = "" Then Return

        Me.State = CType(CInt(stateText), Windows.Forms.FormWindowState)
        Me.Location = New System.Drawing.Point(CInt(GetSetting(AppId(), FormName, "Left", "0")), CInt(GetSetting(AppId(), FormName, "Top", "0")))
        Me.Size = New System.Drawing.Size(CInt(GetSetting(AppId(), FormName, "Width", "0")), CInt(GetSetting(AppId(), FormName, "Height", "0")))

        ownerForm.Location = Me.Location
        ownerForm.Size = Me.Size
        ownerForm.WindowState = Me.State
    End Sub

    Public Sub Save()
        ' When the form is maximized or minimized, RestoreBounds gives its normal-window bounds,
        ' so those are stored; the state is saved as its enum integer, e.g. Maximized as 2.
        Dim bounds As System.Drawing.Rectangle = If(ownerForm.WindowState = Windows.Forms.FormWindowState.Normal, ownerForm.Bounds, ownerForm.RestoreBounds)
        Me.Location = bounds.Location
        Me.Size = bounds.Size
        Me.State = ownerForm.WindowState

        SaveSetting(AppId(), FormName, "State", CInt(Me.State).ToString())
        SaveSetting(AppId(), FormName, "Left", Me.Location.X.ToString())
        SaveSetting(AppId(), FormName, "Top", Me.Location.Y.ToString())
        SaveSetting(AppId(), FormName, "Width", Me.Size.Width.ToString())
        SaveSetting(AppId(), FormName, "Height", Me.Size.Height.ToString())
    End Sub

    Public Shared Sub Save(ByVal form As Windows.Forms.Form, ByVal key As String, ByVal value As String)
        SaveSetting(Application.ProductName, form.Name, key, value)
    End Sub
    Public Shared Function Load(ByVal form As Windows.Forms.Form, ByVal key As String, Optional ByVal defaultValue As String = "") As String
        Return GetSetting(Application.ProductName, form.Name, key, defaultValue)
    End Function

End Class
End Namespace
