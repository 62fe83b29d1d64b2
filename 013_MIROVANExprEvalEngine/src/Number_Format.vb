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
        Fixed = 0
        Scientific = 1
        Auto = 2
    End Enum

    Private _decimalPlaces As Integer
    Private _leadingDigit As TriState
    Private _useParensForNegative As TriState
    Private _groupDigits As TriState
    Private _notation As Notations
    Private blnPercent As Boolean

    Shared Sub New()
        LicenseManager.Validate(GetType(NumberFormat))
    End Sub

    ''' <summary>
    ''' The getter always returns 0 and the setter discards the value, so a value set through code
    ''' or a property grid is not kept.
    ''' </summary>
    <Category("Number Format"), _
        DisplayName("Decimal Places"), _
        Description("The Number of Decimal Places for the Number Format.")> _
    Public Property DecimalPlaces As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Nothing converts to TriState value 0, which is TriState.False. This getter and the other
    ''' TriState getters therefore always report False, never UseDefault.
    ''' </summary>
    <Category("Number Format"), _
        DisplayName("Leading Digit"), _
        Description("The Leading Digit for the Number Format.")> _
    Public Property LeadingDigit As TriState
        Get
            Return Nothing
        End Get
        Set(ByVal value As TriState)
        End Set
    End Property

    <Category("Number Format"), _
        DisplayName("Use Parens For Negative"), _
        Description("The option to place negative values within parentheses.")> _
    Public Property UseParensForNegative As TriState
        Get
            Return Nothing
        End Get
        Set(ByVal value As TriState)
        End Set
    End Property

    <Category("Number Format"), _
        DisplayName("Group Digits"), _
        Description("The option to group numbers using the group delimiter specified in the locale settings.")> _
    Public Property GroupDigits As TriState
        Get
            Return Nothing
        End Get
        Set(ByVal value As TriState)
        End Set
    End Property

    ''' <summary>
    ''' Nothing converts to 0, so the getter always reports Notations.Fixed.
    ''' </summary>
    <Category("Number Format"), _
        DisplayName("Notation"), _
        Description("The Number Notation as Fixed, Scientific or Auto.")> _
    Public Property Notation As Notations
        Get
            Return Nothing
        End Get
        Set(ByVal value As Notations)
        End Set
    End Property

    <Category("Number Format"), _
        DisplayName("Is Percent"), _
        Description("Enables or disables the Number Format as a Percentage.")> _
    Public Property IsPercent As Boolean
        Get
            ' Always True, so every reader sees the format as a percentage whatever was set.
            Return True
        End Get

        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing for any input, including an empty string, so callers must handle a null
    ''' result.
    ''' </summary>
    Public Overridable Function Format(ByVal [String] As String) As String
        Return Nothing
    End Function

End Class
