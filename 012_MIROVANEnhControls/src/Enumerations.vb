''' <summary>Border styles for a clock control.</summary>
Public Enum BorderStyles
	''' <summary>No border</summary>
	None
	''' <summary>A Single Fixed clock.</summary>
	FixedSingle
	''' <summary>A Fix 3D clock.</summary>
	Fixed3D
	''' <summary>A Sunken border clock.</summary>
	Sunken
End Enum 'BorderStyles

''' <summary>Indicate Center type of a classic clock.</summary>
Public Enum CenterStyle
	''' <summary>Indicate Center type is uses as a circle.</summary>
	Regular
	''' <summary>Indicate Center type is uses as a star with 8 points.</summary>
	Star8
	''' <summary>Indicate Center type is uses as a octagon.</summary>
	Octagon
End Enum 'CenterStyle

''' <summary>A clock border style.</summary>
<Flags()> _
Public Enum ClockBorderStyles
	''' <summary>
	''' Because this is a Flags enum, the combined members are unions of the others.
	''' RoundFixedSingle is 5, which is Round (1) plus RoundFrame (4), and FixedSingleRoundFrame
	''' is 6, which is FixedSingle (2) plus RoundFrame (4). So HasFlag(Round) is True for 5, and
	''' HasFlag(RoundFrame) is True for both 5 and 6. Zero must stay None, because HasFlag(None)
	''' is True for every value. New single members need unused bits such as 8, or they will
	''' overlap the existing combinations.
	''' </summary>
	None = 0
	''' <summary>A round border without any fill.</summary>
	Round = 1
	''' <summary>A FixedSingle border without any fill.</summary>
	FixedSingle = 2
	''' <summary>A FixedSingle round border without any fill.</summary>
	RoundFrame = 4
	''' <summary>A fully filled round border with a FixedSingle outline.</summary>
	RoundFixedSingle = 5
	''' <summary>A fully filled FixedSingle rectangle border with a round outline.</summary>
	FixedSingleRoundFrame = 6
End Enum 'ClockBorderStyles

'''<summary>Indicate Hand motion type of a classic clock.</summary>
Public Enum HandMotion
	'''<summary>Indicate Hand motion type is uses as steps.</summary>
	[Step]
	''' <summary>Indicate Hand motion type is uses as sweeping.</summary>
	Sweep
End Enum 'HandMotion

''' <summary>Indicate Hand type of a classic clock.</summary>
Public Enum HandStyle
	''' <summary>Indicate regular hand.</summary>
	Regular
	''' <summary>Indicate pointed hand.</summary>
	Pointed
	''' <summary>Drawn from the image that the custom element request supplies.</summary>
	Customize
	''' <summary>Indicate streamlined hand.</summary>
	Streamline
	''' <summary>Indicate pin hand.</summary>
	Pin
End Enum 'HandStyle

''' <summary>Show indicator style for hour and minutes positions.</summary>
Public Enum MarkerStyle
       ''' <summary>Shows as regular size and shape.</summary>
       Regular
	''' <summary>Shows as a ring.</summary>
	Ring
	''' <summary>Shows as a triangle.</summary>
	Triangle
	''' <summary>Not drawn.</summary>
	None
	''' <summary>Drawn from the image that the custom element request supplies.</summary>
	Custom
	''' <summary>Shows as a dot circle.</summary>
	DotCircle
	''' <summary>Shows as a double dot circle.</summary>
	DoubleDotCircle
End Enum 'MarkerStyle

''' <summary>Object types used to paint symbols.</summary>
Public Enum PaintObject
    ''' <summary>Pen</summary>
    Pen
    ''' <summary>Brush</summary>
    Brush
End Enum 'PaintObject

''' <summary>Clock shadow positions. Only visible if the shadow is big enough.</summary>
Public Enum ShadowPositions
    ''' <summary>Shows shadow at normal Top Left Position.</summary>
    TopLeft
    ''' <summary>Shows shadow at normal Top Right Position.</summary>
    TopRight
    ''' <summary>Shows shadow at normal Bottom Right Position.</summary>
    BottomRight
    ''' <summary>Shows shadow at normal Bottom Left Position.</summary>
    BottomLeft
End Enum 'ShadowPositions

''' <summary>Clock Momement Graduations style.</summary>
Public Enum Shapes
	'''<summary>Used as a Rectangle.</summary>
	Rectangle
	'''<summary>Used as a Circle.</summary>
	Circle
	'''<summary>Used as a Hexagon.</summary>
	Hexagon
	'''<summary>Used as a Triangle.</summary>
	Triangle
End Enum 'Shapes

''' <summary>Symbol types as numeric or classic.</summary>
Public Enum SymbolStyle
	''' <summary>Numeric symbols [1 .. 6]</summary>
	Numeric
	''' <summary>Classic symbols [I, II .. VI | I, IV .. XII]</summary>
	Classic
End Enum 'SymbolStyle
