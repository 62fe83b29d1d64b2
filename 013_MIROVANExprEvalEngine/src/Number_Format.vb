Imports System.ComponentModel

''' <summary>
''' Provides functions for dealing with units of Measurement.
''' </summary>
<LicenseProvider(GetType(Licensing.EngineLicenseProvider))>
Public Class Measurement

    ''' <summary>
    ''' Runs once per application domain, before the first call to any member. If
    ''' LicenseManager.Validate throws, the caller gets a TypeInitializationException, and every
    ''' later call to this class fails the same way.
    ''' </summary>
    Shared Sub New()
        LicenseManager.Validate(GetType(Measurement))
    End Sub

    ''' <summary>
    ''' Every conversion in this class returns 0 whatever the input, including negative values, NaN
    ''' and infinities.
    ''' </summary>
    Public Shared Function InchToCM(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function InchToMM(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function CMToInch(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function MMToInch(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function FeetToMetre(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function MetreToFeet(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function YardToMetre(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function MetreToYard(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function MileToKm(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function KmToMile(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function AcreToM2(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function M2ToAcre(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function USGalToLitre(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function LitreToUSGal(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function GalToLitre(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function LitreToGal(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function OzToGram(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function GramToOz(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function LbToKg(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function KgToLb(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function DegFToDegC(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function DegCToDegF(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function HPToWatt(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function HPToKw(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function WattToHP(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function KwToHP(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function PSToWatt(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function PSToKw(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function WattToPS(ByVal e As Double) As Double
        Return 0
    End Function

    Public Shared Function KwToPS(ByVal e As Double) As Double
        Return 0
    End Function

End Class

''' <summary>
''' Represents an instance of Number Formatting.
''' </summary>
<Serializable()>
<LicenseProvider(GetType(Licensing.EngineLicenseProvider))>
Public Class NumberFormat

    ''' <summary>
    ''' The numbers are explicit, so a stored or serialized Notation keeps its meaning only while
    ''' these values stay fixed.
    ''' </summary>
    Public Enum Notations As Integer
        ''' <summary>
        ''' Fixed is the zero member, so an unset _notation formats in fixed notation.
        ''' </summary>
        Fixed = 0
        Scientific = 1
        Auto = 2
    End Enum

    ''' <summary>
    ''' Format uses this count in three ways. It is the digits after the decimal point for
    ''' FormatNumber and FormatPercent. It is also the mantissa digits in scientific notation. Auto
    ''' notation ignores it.
    ''' </summary>
    Private _decimalPlaces As Integer
    ' Unset, the leading digit follows the culture (0.50); TriState's zero member is False (.50).
    Private _leadingDigit As TriState = TriState.UseDefault
    ''' <summary>
    ''' Unset, this holds False, TriState's zero member, so negatives show a minus sign rather than
    ''' the regional default.
    ''' </summary>
    Private _useParensForNegative As TriState
    ''' <summary>
    ''' Unset, this holds False, so no group separators appear rather than the regional default.
    ''' </summary>
    Private _groupDigits As TriState
    Private _notation As Notations
    ''' <summary>
    ''' IsPercent takes precedence over Notation in Format.
    ''' </summary>
    Private blnPercent As Boolean

    Shared Sub New()
        ' Runs once per application domain, before the first instance is created or deserialized
        ' or any shared member is used. If validation throws, that and every later use of
        ' NumberFormat fail with a TypeInitializationException.
        LicenseManager.Validate(GetType(NumberFormat))
    End Sub

    <Category("Number Format"), _
        DisplayName("Decimal Places"), _
        Description("The Number of Decimal Places for the Number Format.")> _
    Public Property DecimalPlaces As Integer
        Get
            Return _decimalPlaces
        End Get
        Set(ByVal value As Integer)
            ' No range check is made here; any integer is stored and only meets its limits when
            ' Format passes it on.
            _decimalPlaces = value
        End Set
    End Property

    <Category("Number Format"), _
        DisplayName("Leading Digit"), _
        Description("The Leading Digit for the Number Format.")> _
    Public Property LeadingDigit As TriState
        Get
            Return _leadingDigit
        End Get
        Set(ByVal value As TriState)
            ' UseDefault defers this choice to the regional settings at the moment Format runs.
            _leadingDigit = value
        End Set
    End Property

    <Category("Number Format"), _
        DisplayName("Use Parens For Negative"), _
        Description("The option to place negative values within parentheses.")> _
    Public Property UseParensForNegative As TriState
        Get
            Return _useParensForNegative
        End Get
        Set(ByVal value As TriState)
            _useParensForNegative = value
        End Set
    End Property

    <Category("Number Format"), _
        DisplayName("Group Digits"), _
        Description("The option to group numbers using the group delimiter specified in the locale settings.")> _
    Public Property GroupDigits As TriState
        Get
            Return _groupDigits
        End Get
        Set(ByVal value As TriState)
            _groupDigits = value
        End Set
    End Property

    <Category("Number Format"), _
        DisplayName("Notation"), _
        Description("The Number Notation as Fixed, Scientific or Auto.")> _
    Public Property Notation As Notations
        Get
            Return _notation
        End Get
        Set(ByVal value As Notations)
            ' Stored without checking, so an integer outside the enum can be set; Format treats
            ' any such value as Fixed.
            _notation = value
        End Set
    End Property

    <Category("Number Format"), _
        DisplayName("Is Percent"), _
        Description("Enables or disables the Number Format as a Percentage.")> _
    Public Property IsPercent As Boolean
        Get
            Return blnPercent
        End Get

        Set(ByVal value As Boolean)
            blnPercent = value
        End Set
    End Property

    ''' <summary>
    ''' The number as text in this format; text that is no number comes back as it is.
    ''' </summary>
    Public Overridable Function Format(ByVal [String] As String) As String
        ' IsNumeric returns False for Nothing and for empty text, so those come back unchanged.
        ' Parsing follows the current culture, so whether "1,5" counts as a number depends on
        ' where the code runs.
        If Not IsNumeric([String]) Then Return [String]
        ' CDbl uses the current culture too, so the same text can yield different values on
        ' machines with different regional settings.
        Dim value As Double = CDbl([String])
        ' FormatPercent multiplies by 100 and adds the culture's percent sign, using the same
        ' decimal, leading-digit, parentheses and grouping options. For example, 0.256 with one
        ' decimal place gives "25.6%".
        If blnPercent Then Return FormatPercent(value, _decimalPlaces, _leadingDigit, _useParensForNegative, _groupDigits)
        ' Builds a custom pattern with _decimalPlaces zeros after the point. For example, with 2
        ' places the pattern is "0.00E+00", so 1234.5 gives "1.23E+03". With zero or fewer places
        ' the pattern is "0E+00", giving "1E+03". The TriState options play no part here.
        If _notation = Notations.Scientific Then Return value.ToString(If(_decimalPlaces > 0, "0." & New String("0"c, _decimalPlaces), "0") & "E+00")
        ' The "G" specifier picks the more compact of fixed and scientific form by itself. It
        ' ignores the decimal places and all three TriState options.
        If _notation = Notations.Auto Then Return value.ToString("G")
        ' Reached for Fixed and for any value outside the enum. For example, with 1234.5, two
        ' places and GroupDigits True, the result is "1,234.50" under en-US settings. With the
        ' unset False defaults it is "1234.50", and a negative with UseParensForNegative True is
        ' "(1234.50)".
        Return FormatNumber(value, _decimalPlaces, _leadingDigit, _useParensForNegative, _groupDigits)
    End Function

End Class
