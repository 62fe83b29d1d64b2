Namespace MIROVAN.UtilityLibrary

#Region "Text Cleaner"


''' <summary>
''' The Text String processor engine. Allows for text cleaning.
''' </summary>	
<System.ComponentModel.LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider)),
 System.Serializable(), System.Xml.Serialization.XmlType(TypeName:="TextCleaner"),
 Xml.Serialization.XmlRoot("TextCleaner")> Public Class TextCleaner

	Inherits EngineClassBase

	Private p_Name As String = String.Empty
	Private p_Enabled As Boolean = True

	Private p_TextString As TextString = Nothing
	Private p_RegEx As RegularExpression = Nothing
	''' <summary>
	''' Nothing for an enum is 0, which is VbStrConv.None, so Clean applies no conversion by
	''' default.
	''' </summary>
	Private p_Conversion As VbStrConv = Nothing
	Private p_FormatString As String = String.Empty
	Private p_Prefix As String = String.Empty
	Private p_Suffix As String = String.Empty
	''' <summary>
	''' Zero, or any negative value, disables truncation in Clean.
	''' </summary>
	Private p_TruncateLength As Integer = 0
	Private p_RemoveWhitespaces As Boolean = False
	''' <summary>
	''' Empty leaves line breaks as they are.
	''' </summary>
	Private p_NewLineTerminator As String = String.Empty
	Private p_IgnoreErrors As Boolean = False

	'*************************************************************************

	Public Sub New()

	End Sub

	'*************************************************************************

	<ComponentModel.DisplayName("Name"),
	ComponentModel.Description("The Name of the Text Cleaner."),
	ComponentModel.Category("Text Cleaner")> Public Property Name() As String
		Get
			Return p_Name
		End Get
		Set(ByVal Value As String)
			p_Name = Value
		End Set
	End Property

	''' <summary>
	''' Defaults to True. When False, Clean returns its input untouched.
	''' </summary>
	<ComponentModel.DisplayName("Enabled"),
	 ComponentModel.Description("Enables or Disables the Text Cleaner."),
	ComponentModel.Category("Text Cleaner")> Public Property Enabled() As Boolean
		Get
			Return p_Enabled
		End Get
		Set(ByVal Value As Boolean)
			p_Enabled = Value
		End Set
	End Property

	<ComponentModel.DisplayName("String"),
	ComponentModel.Description("The Data Formatting String Function for the Text String."),
	ComponentModel.Category("Text Cleaner")> Public Property TextString() As TextString
		Get
			Return p_TextString
		End Get
		Set(ByVal Value As TextString)
			p_TextString = Value
		End Set
	End Property

	<ComponentModel.DisplayName("Reg Ex"),
	ComponentModel.Description("The Regular Expression for the Text Data."),
	ComponentModel.Category("Text Cleaner")> Public Property RegEx() As RegularExpression
		Get
			Return p_RegEx
		End Get
		Set(ByVal Value As RegularExpression)
			p_RegEx = Value
		End Set
	End Property

	<ComponentModel.DisplayName("Conversion"),
	ComponentModel.Description("The Text String Conversion Function."),
	ComponentModel.Category("Text Cleaner")> Public Property Conversion() As VbStrConv
		Get
			Return p_Conversion
		End Get
		Set(ByVal Value As VbStrConv)
			p_Conversion = Value
		End Set
	End Property

	<ComponentModel.DisplayName("Format String"),
	ComponentModel.Category("Text Cleaner"), ComponentModel.Editor(GetType(StringEnumUIEditor),
GetType(System.Drawing.Design.UITypeEditor)), ListAttribute("None|General Date|Short Date|Long Date|Medium Date|Long Time|Medium Time|Short Time|Yes/No|True/False|On/Off|Scientific|Percent|Currency|General Number|Fixed|Standard|Hexadecimal|Octal", "|"),
 ComponentModel.Description("The Text Format Strings delimited by a | separator."),
 Height(200),
 ComponentModel.RefreshProperties(ComponentModel.RefreshProperties.All)> Public Property FormatString() As String
		Get
			Return p_FormatString
		End Get
		Set(ByVal Value As String)
			p_FormatString = Value
		End Set
	End Property

	<ComponentModel.DisplayName("Prefix"),
	ComponentModel.Category("Text Cleaner"),
	ComponentModel.Description("The Prefix for the Text Cleaner."),
	ComponentModel.Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property Prefix() As String
		Get
			Return p_Prefix
		End Get
		Set(ByVal Value As String)
			p_Prefix = Value
		End Set
	End Property

	<ComponentModel.DisplayName("Suffix"),
	ComponentModel.Description("The Suffix for the Text Cleaner."),
	ComponentModel.Category("Text Cleaner"),
	ComponentModel.Editor(GetType(MultiLineTextEditor), GetType(System.Drawing.Design.UITypeEditor))> Public Property Suffix() As String
		Get
			Return p_Suffix
		End Get
		Set(ByVal Value As String)
			p_Suffix = Value
		End Set
	End Property

	<ComponentModel.DisplayName("Truncate Length"),
	ComponentModel.Description("Truncates the Text to the specified Length."),
	ComponentModel.Category("Text Cleaner")>
	Public Property TruncateLength() As Integer
		Get
			Return p_TruncateLength
		End Get
		Set(ByVal Value As Integer)
			p_TruncateLength = Value
		End Set
	End Property

	<ComponentModel.DisplayName("Remove Whitespaces"),
	ComponentModel.Description("Removes Whitespaces from the Text String."),
	ComponentModel.Category("Text Cleaner")> Public Property RemoveWhitespaces() As Boolean
		Get
			Return p_RemoveWhitespaces
		End Get
		Set(ByVal Value As Boolean)
			p_RemoveWhitespaces = Value
		End Set
	End Property

	<ComponentModel.DisplayName("New Line Terminator"),
	ComponentModel.Description("The New Line Terminator for the Text String."),
	ComponentModel.Category("Text Cleaner")> Public Property NewLineTerminator() As String
		Get
			Return p_NewLineTerminator
		End Get
		Set(ByVal Value As String)
			p_NewLineTerminator = Value
		End Set
	End Property

	<ComponentModel.DisplayName("Ignore Errors"),
	ComponentModel.Description("Enables or disables the Ignore Errors option when Cleaning the Text String."),
	ComponentModel.Category("Text Cleaner")> Public Property IgnoreErrors() As Boolean
		Get
			Return p_IgnoreErrors
		End Get
		Set(ByVal Value As Boolean)
			p_IgnoreErrors = Value
		End Set
	End Property

	'*************************************************************************

	Public Function Clean(ByVal TextData As String) As String

		Dim result As String = TextData

		' A disabled cleaner or a Nothing input returns the input as is, before any step or error
		' handling runs.
		If Not Me.Enabled OrElse result Is Nothing Then Return result

		Try
			' Whitespace removal runs first, so it also strips CR and LF. With it on, the
			' NewLineTerminator step later finds no line breaks to replace.
			If Me.RemoveWhitespaces Then
				result = StringExtensions.RemoveWhitespaces(result)
			End If

			If Me.Conversion <> VbStrConv.None Then
				' Conversion runs before truncation, so TruncateLength is measured on the
				' converted text.
				result = StrConv(result, Me.Conversion)
			End If

			' For example, with TruncateLength 5, "Hello world" becomes "Hello". Truncation can
			' cut a CrLf pair in half, leaving a lone Cr that the next step will not match.
			If Me.TruncateLength > 0 AndAlso result.Length > Me.TruncateLength Then
				result = result.Substring(0, Me.TruncateLength)
			End If

			If Not String.IsNullOrEmpty(Me.NewLineTerminator) Then
				' Only the CrLf pair in ControlChars.NewLine is matched; lone Cr or Lf stay.
				' Because this runs after truncation, a longer terminator can push the result past
				' TruncateLength.
				result = result.Replace(ControlChars.NewLine, Me.NewLineTerminator)
			End If

			' Prefix and Suffix are added last, so they never count toward TruncateLength and are
			' never truncated or converted.
			result = Me.Prefix & result & Me.Suffix

		Catch ex As Exception
			' With IgnoreErrors on, result holds whatever the completed steps produced before the
			' failure. Prefix and Suffix are then missing if the error came before that step.
			If Not Me.IgnoreErrors Then Throw
		End Try

		Return result

	End Function

	'*************************************************************************

	Shared Sub New()
		' Validates the license on first use of the type.
		System.ComponentModel.LicenseManager.Validate(GetType(TextCleaner))
	End Sub

End Class


#End Region

End Namespace
