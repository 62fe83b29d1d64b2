' Records a form's window state, location and size, and derives an MD5 key from the form's name.
' The public constructors copy those three values from the given form at construction time, so
' later moves or resizes are not reflected until a new object is made. GetSettingsPath turns
' FormName into a SettingsHash whose hex text is the key. Load replaces the captured values with
' defaults for the primary monitor. Subclasses must supply CompanyId and AppId.
Imports System.Security.Cryptography
Imports System.Text

Namespace UtilityLibrary

    '//- -------------------------------------------------------------- 
    '//- Form size, state and position object.
    '//- --------------------------------------------------------------

    Public MustInherit Class FormSettings

        Private _parentForm As Form
        Private _name As String
        Private _state As FormWindowState
        Private _position As Point
        Private _size As Size

        Protected MustOverride Function CompanyId() As String
        Protected MustOverride Function AppId() As String

        Public Property FormName() As String
            Get
                Return _name
            End Get
            Set(ByVal value As String)
                _name = value
            End Set
        End Property

        Public Property State() As FormWindowState
            Get
                Return _state
            End Get
            Set(ByVal value As FormWindowState)
                _state = value
            End Set
        End Property

        Public Property Location() As Point
            Get
                Return New Point(_position.X, _position.Y)
            End Get
            Set(ByVal value As Point)
                _position = value
            End Set
        End Property

        Public Property Size() As Size
            Get
                Return New Size(_size.Width, _size.Height)
            End Get
            Set(ByVal value As Size)
                _size = value
            End Set
        End Property

        ''' <summary>
        ''' Settings not yet tied to a form: FormName starts empty and nothing is captured.
        ''' </summary>
        Protected Sub New()
            Me.FormName = ""
        End Sub

        ''' <summary>
        ''' Takes a snapshot of the form as it is now. FormName stays empty, so every object built
        ''' this way gets the same key, the hash of empty text.
        ''' </summary>
        Public Sub New(ByVal form As Form)

            Me.FormName = ""

            _parentForm = form
            Me.State = _parentForm.WindowState
            Me.Location = _parentForm.Location
            Me.Size = _parentForm.Size

        End Sub

        ''' <summary>
        ''' Takes the same snapshot as above but keyed by name, so two forms given the same name map
        ''' to equal SettingsHash values.
        ''' </summary>
        Public Sub New(ByVal form As Form, ByVal name As String)

            Me.FormName = name

            _parentForm = form
            Me.State = _parentForm.WindowState
            Me.Location = _parentForm.Location
            Me.Size = _parentForm.Size

        End Sub

        Private Function GetSettingsPath() As SettingsHash

            ' A new hash is computed from the current FormName on every call, so renaming the form
            ' changes the key.
            Return New SettingsHash(Me.FormName)

        End Function

        Public Sub Load()

            Dim settings As SettingsHash = GetSettingsPath()

            'set default window parameters
            Me.Size = New Size(SystemInformation.PrimaryMonitorSize.Width, SystemInformation.PrimaryMonitorSize.Height)
            ' This centres the window on the primary monitor. On a 1920x1080
            ' screen the size is 1920x1080 and the location is (0, 0).
            Me.Location = New System.Drawing.Point((SystemInformation.PrimaryMonitorSize.Width - Me.Size.Width) \ 2, (SystemInformation.PrimaryMonitorSize.Height - Me.Size.Height) \ 2)
            ' The defaults assume a normal window, so any Maximized or Minimized state captured
            ' earlier is replaced.
            Me.State = FormWindowState.Normal

        End Sub

        Public Sub Save()

            Dim settings As SettingsHash = GetSettingsPath()

        End Sub

        ''' <summary>
        ''' Save the Specified Dialog Box Position Parameters to the default Company and App ID Registry Keys
        ''' </summary>
        ''' <param name="dlg">Form</param>
        ''' <remarks></remarks>
        Public Shared Sub Save(ByVal dlg As Form, ByVal CompanyId As String, ByVal AppId As String)

            ' Both identifiers are required: Nothing or empty text raises a plain Exception before
            ' anything else happens.
            If String.IsNullOrEmpty(CompanyId) Then
                Throw New Exception("Settings.SaveDialogParams: CompanyId is a required parameter.")
            End If

            If String.IsNullOrEmpty(AppId) Then
                Throw New Exception("Settings.SaveDialogParams: AppId is a required parameter.")
            End If

        End Sub

        ''' <summary>
        ''' Load the Specified Dialog Box Position Parameters from the default Company and App ID Registry Keys
        ''' </summary>
        ''' <param name="dlg">Form</param>
        ''' <remarks></remarks>
        Public Shared Function Load(ByVal dlg As Form, ByVal CompanyId As String, ByVal AppId As String, Optional ByVal DefaultValue As String = "") As String

            If String.IsNullOrEmpty(CompanyId) Then
                Throw New Exception("Settings.SaveDialogParams: CompanyId is a required parameter.")
            End If

            If String.IsNullOrEmpty(AppId) Then
                Throw New Exception("Settings.SaveDialogParams: AppId is a required parameter.")
            End If

            ' Once both checks pass, the caller's DefaultValue is returned, which is empty text
            ' when the argument is omitted.
            Return DefaultValue

        End Function

        ''' <summary>
        ''' MD5 hash of a settings key.
        ''' </summary>
        Friend Class SettingsHash

            ''' <summary>
            ''' One MD5 instance is shared by all SettingsHash objects and is created once, when the
            ''' class is first used.
            ''' </summary>
            Private Shared _md5 As New MD5CryptoServiceProvider()
            ''' <summary>
            ''' Stays Nothing until a SetValue overload runs; ToString and equality treat that as
            ''' empty text.
            ''' </summary>
            Private _hash As Byte()

            Public Sub New()
            End Sub

            Public Sub New(ByVal text As String)
                SetValue(text)
            End Sub

            Public Sub SetValue(ByVal bytes() As Byte)
                _hash = _md5.ComputeHash(bytes)
            End Sub

            Public Sub SetValue(ByVal value As Integer)
                ' BitConverter gives the integer's four bytes in the machine's byte order, so the
                ' same number can hash differently on hardware with a different byte order.
                SetValue(BitConverter.GetBytes(value))
            End Sub

            Public Sub SetValue(ByVal text As String)
                ' Nothing is replaced by empty text, so Nothing and "" produce the same hash; any
                ' other text is hashed as its UTF-8 bytes.
                SetValue(Encoding.UTF8.GetBytes(If(text, "")))
            End Sub

            Public Shared Operator =(ByVal a As SettingsHash, ByVal b As SettingsHash) As Boolean
                ' Handles a Nothing left side: two Nothing operands are equal, and a Nothing
                ' operand never equals an actual hash.
                If a Is Nothing Then Return b Is Nothing
                Return a.Equals(b)
            End Operator

            Public Shared Operator <>(ByVal a As SettingsHash, ByVal b As SettingsHash) As Boolean
                Return Not (a = b)
            End Operator

            Public Overrides Function Equals(ByVal obj As Object) As Boolean
                Dim other As SettingsHash = TryCast(obj, SettingsHash)
                If other Is Nothing Then Return False
                ' Equality compares the hex text, so two objects that were never given a value are
                ' equal to each other.
                Return Me.ToString() = other.ToString()
            End Function

            Public Overrides Function GetHashCode() As Integer
                Return Me.ToString().GetHashCode()
            End Function

            Public Overrides Function ToString() As String
                If _hash Is Nothing Then Return ""

                Dim sb As New StringBuilder()
                For Each b As Byte In _hash
                    ' Each byte becomes two lowercase hex digits: 10 becomes "0a" and 255 becomes
                    ' "ff". A 16-byte MD5 digest therefore gives 32 characters.
                    sb.Append(b.ToString("x2"))
                Next
                Return sb.ToString()
            End Function

        End Class

    End Class
End Namespace
