' Holds the settings for one regular expression operation (pattern, replacement, delimiter,
' options, chosen function, count and start position) and presents them for editing in a property
' grid. Every property is a plain get/set over its private field, with no checks, and all are
' grouped under the "RegEx" category. Nothing in the class runs a Regex against text. Evaluate has
' no body, and ToString reports only the type.
Option Explicit On
Option Strict On
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Text.RegularExpressions

Namespace UtilityLibrary
	''' <summary>
	''' Serializable lets binary serialization carry the seven private fields. The class-level
	''' converter makes an instance expandable in a property grid, and that converter's ConvertTo
	''' returns Nothing for any target type.
	''' </summary>
	<Serializable()> _
	<TypeConverter(GetType(RegularExpressionPropertiesConverter))> _
	Public Class RegularExpression

		''' <summary>
		''' Regular Expression Functions.
		''' </summary>
		Public Enum RegularExpressionFunctions
			''' <summary>
			''' None
			''' </summary>
			None = 0

			''' <summary>
			''' Replace
			''' </summary>
			Replace

			''' <summary>
			''' IsMatch
			''' </summary>
			IsMatch

			''' <summary>
			''' Matches
			''' </summary>
			Matches

			''' <summary>
			''' Split
			''' </summary>
			Split
		End Enum

#Region "Member Variables"
        Private _Pattern As String
        Private _Replacement As String
        Private _Delimiter As String
        ''' <summary>
        ''' No constructor assigns these fields. A new instance therefore has RegexOptions.None,
        ''' Function = None (0), Count and StartAt at 0, and Nothing for the three strings.
        ''' </summary>
        Private _Options As RegexOptions
        Private _Function As RegularExpressionFunctions
        Private _Count As Integer
        Private _StartAt As Integer
#End Region

#Region "Constructors"

        Public Sub New()

        End Sub

#End Region

#Region "Properties"
        <DisplayName("Pattern")> _
       <Category("RegEx")> _
       <Description("The Regular Expression Pattern to Match.")> _
       <TypeConverter(GetType(RegularExpressionsList))> _
       Public Property Pattern() As String
            Get
                Return Me._Pattern
            End Get
            Set(Value As String)
                Me._Pattern = Value
            End Set
        End Property

        <DisplayName("Replacement")> _
        <Description("The Regular Expression Replacement String.")> _
        <Category("RegEx")> _
        Public Property Replacement() As String
            Get
                Return Me._Replacement
            End Get
            Set(Value As String)
                Me._Replacement = Value
            End Set
        End Property

        <DisplayName("Delimiter")> _
        <Description("The Delimiter for Regular Expression Matches.")> _
        <Category("RegEx")> _
        Public Property Delimiter() As String
            Get
                Return Me._Delimiter
			End Get
            Set(Value As String)
                Me._Delimiter = Value
			End Set
		End Property

        ''' <summary>
        ''' RegexOptions is a flags enum, so one value may combine several bits, such as IgnoreCase
        ''' Or Multiline. RefreshProperties.All makes the grid re-read every property after Options
        ''' changes.
        ''' </summary>
        <DisplayName("Options")> _
        <Description("The Regular Expression Options.")> _
        <Category("RegEx")> _
        <RefreshProperties(RefreshProperties.All)> _
        <Editor(GetType(FlagEnumUIEditor), GetType(System.Drawing.Design.UITypeEditor))> _
        Public Property Options() As RegexOptions
            Get
                Return Me._Options
            End Get
            Set(Value As RegexOptions)
                Me._Options = Value
            End Set
        End Property

        ''' <summary>
        ''' The brackets escape the Visual Basic keyword Function so it can serve as the property
        ''' name. Values follow the enum order: None 0, Replace 1, IsMatch 2, Matches 3, Split 4.
        ''' </summary>
        <DisplayName("Function")> _
        <Description("The Regular Expression Function.")> _
        <Category("RegEx")> _
        Public Property [Function]() As RegularExpressionFunctions
            Get
                Return Me._Function
            End Get
            Set(Value As RegularExpressionFunctions)
                Me._Function = Value
            End Set
        End Property

        ''' <summary>
        ''' No range check is applied here. A negative or oversized Count or StartAt is kept exactly
        ''' as given.
        ''' </summary>
        <DisplayName("Count")> _
        <Category("RegEx")> _
        <Description("The Regular Expression Maximum number of times the Replacement can occur.")> _
        Public Property Count() As Integer
            Get
                Return Me._Count
            End Get
            Set(Value As Integer)
                Me._Count = Value
            End Set
        End Property

        <DisplayName("Start At")> _
        <Description("The Regular Expression character position in the Input String where the Search begins.")> _
        <Category("RegEx")> _
        Public Property StartAt() As Integer
            Get
                Return Me._StartAt
            End Get
            Set(Value As Integer)
                Me._StartAt = Value
            End Set
        End Property

		''' <summary>
		''' With no statements, the function returns the String default, Nothing, for every input,
		''' and no stored setting is applied to e.
		''' </summary>
		Public Function [Evaluate](ByVal e As String) As String

		End Function
#End Region

#Region "Methods"

		''' <summary>
		''' Object.ToString yields the type's full name, so the grid or a caller sees the class name
		''' rather than any of the settings.
		''' </summary>
		Public Overrides Function ToString() As String
			Return MyBase.ToString()
        End Function

#End Region
    End Class

End Namespace
