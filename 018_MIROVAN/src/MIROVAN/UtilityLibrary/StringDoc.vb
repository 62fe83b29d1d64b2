Imports Microsoft.VisualBasic

Namespace MIROVAN.UtilityLibrary

''' <summary>
''' Holds text built up between StartDoc and EndDoc. Write and WriteLine only append while that
''' window is open; Text can still be read or replaced directly at any time.
''' </summary>
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> Public Class StringDoc

   '*************************************************************************

#Region "Private Members"

	Private p_Text As String = Nothing
	''' <summary>
	''' Gate for Write and WriteLine. Only StartDoc sets it and only EndDoc clears it.
	''' </summary>
	Private p_Editing As Boolean = False

#End Region

	'*************************************************************************

#Region "Public Properties"

	Public ReadOnly Property Editing() As Boolean
		Get
			Return p_Editing
		End Get
	End Property


	Public Property Text() As String
		Get
			Return p_Text
		End Get
		Set(ByVal Value As String)
			p_Text = Value
		End Set
	End Property

#End Region

	'*************************************************************************

#Region "Public Methods"

	Public Sub StartDoc()
		p_Editing = True
		' Drops any earlier text. The first append then works because VB's & treats Nothing as an
		' empty string.
		p_Text = Nothing
	End Sub

	Public Function EndDoc() As String
		' Closes the window but keeps the text, so Text still returns it. Later writes are ignored
		' until StartDoc is called again.
		p_Editing = False
		Return p_Text
	End Function

	Public Sub Clear()
		p_Text = Nothing
	End Sub

	Public Sub Write(Optional ByVal x As String = "")
		If Me.Editing Then
			' Silently does nothing when StartDoc has not been called.
			p_Text &= x
		End If
	End Sub

	Public Sub WriteLine(Optional ByVal x As String = "")
		If Me.Editing Then
			p_Text &= x & ControlChars.NewLine
		End If
	End Sub

	Public Sub Save(ByVal x As String)
		' Overwrites the file at path x rather than appending. It writes whatever Text holds,
		' whether or not editing is in progress.
		Global.My.Computer.FileSystem.WriteAllText(x, Me.Text, False)
	End Sub

#End Region

	Shared Sub New()
		' Validates the license on first use of the type. A failure here surfaces as a
		' TypeInitializationException.
		System.ComponentModel.LicenseManager.Validate(GetType(StringDoc))
	End Sub

End Class


End Namespace
