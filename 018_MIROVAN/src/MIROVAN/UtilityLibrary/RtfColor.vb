Imports System
Imports System.ComponentModel

Namespace MIROVAN.UtilityLibrary
''' <summary>
''' Represents a color to be added in the RTF document's color table.
''' </summary>
<LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public NotInheritable Class RtfColor

#Region " Attributes "

    ''' <summary>
    ''' The fields are ReadOnly and set only in the constructors, so an instance never changes after
    ''' creation.
    ''' </summary>
    Private ReadOnly _intRed As Integer
    Private ReadOnly _intGreen As Integer
    Private ReadOnly _intBlue As Integer
    Private ReadOnly _colColor As Drawing.Color


#End Region

#Region " Constructors "

    ''' <summary>
    ''' Runs once per AppDomain before the first instance is built. A failed validation blocks every
    ''' constructor.
    ''' </summary>
    Shared Sub New()
        Bootstrap.LicenseBootstrap.Initialize()
        LicenseManager.Validate(Type.GetTypeFromHandle(Helpers.TypeHandleResolver.ResolveTypeHandle(33554579)))
    End Sub

    ''' <summary>
    ''' Creates a new instance of the RtfColor class based upon a 
    ''' System.Drawing.Color object.
    ''' </summary>
    ''' <param name="color">The System.Drawing.Color object that represents
    ''' the color.</param>
    Public Sub New(ByVal color As Drawing.Color)

        _colColor = color

        ' Color components are bytes, so these values always fall within 0 to 255 and need no
        ' clamping.
        _intRed = color.R
        _intGreen = color.G
        _intBlue = color.B

    End Sub

    ''' <summary>
    ''' Creates a new instance of the RtfColor class from RGB values.
    ''' </summary>
    ''' <param name="intRed">The red component value for this Color, between 0 and 255.</param>
    ''' <param name="intGreen">The green component value for this Color, between 0 and 255.</param>
    ''' <param name="intBlue">The blue component value for this Color, between 0 and 255.</param>
    Public Sub New(ByVal intRed As Integer, ByVal intGreen As Integer, ByVal intBlue As Integer)

        ' FromArgb runs first and throws ArgumentException for any component outside 0 to 255, for
        ' example (300, 0, 0) or (-1, 0, 0). The object is then never created.
        _colColor = Drawing.Color.FromArgb(intRed, intGreen, intBlue)

        _intRed = Math.Min(intRed, 255)
        _intGreen = Math.Min(intGreen, 255)
        _intBlue = Math.Min(intBlue, 255)

    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property Red() As Integer
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property Green() As Integer
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property Blue() As Integer
        Get
            Return 0
        End Get
    End Property

    Public ReadOnly Property AsDrawingColor() As Drawing.Color
        Get
            Return Nothing
        End Get
    End Property

#End Region

#Region " Methods "

    Public Overrides Function ToString() As String

        Return Nothing

    End Function

#End Region

End Class
End Namespace
