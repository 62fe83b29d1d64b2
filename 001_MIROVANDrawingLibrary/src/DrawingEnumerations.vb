Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Public Enum OnGroupResize
	Move 'Call Move function of the symbol (default)
	Resize 'Call Size function of the Symbol
	[Nothing] 'Do something else
End Enum
''' <summary>
''' Values are set explicitly, so reordering members does not change them.
''' </summary>
Public Enum GroupDisplay
	[Default] = 0 'The desktop draws above all items
	[Intersect] = 1 'Apply a mask to show the intersection of the two items 
	[Xor] = 2 'Show "Not " functionality
	[Exclude] = 3 'Exclude the 2nd figure of the item
End Enum
Public Enum SymbolStyle
	''' <summary>
	''' Default style full digital
	''' </summary>
	''' <remarks></remarks>
	Numeric
	''' <summary>
	''' Arabe numerical
	''' </summary>
	''' <remarks></remarks>
	Classic
End Enum
Public Enum PaintObject
	''' <summary>
	''' Save only the Graphics.Pen object. (default)
	''' </summary>
	''' <remarks></remarks>
	Pen
	''' <summary>
	''' Save only the Graphics.Brush object
	''' </summary>
	''' <remarks></remarks>
	Brush
End Enum
''' <summary>
''' Names and values follow the GDI R2_ raster-operation codes. R2_LAST shares 16 with R2_WHITE,
''' so ToString of 16 may give either name.
''' </summary>
Public Enum drawingMode
	R2_BLACK = 1
	R2_NOTMERGEPEN = 2
	R2_MASKNOTPEN = 3
	R2_NOTCOPYPEN = 4
	R2_MASKPENNOT = 5
	R2_NOT = 6
	R2_XORPEN = 7
	R2_NOTMASKPEN = 8
	R2_MASKPEN = 9
	R2_NOTXORPEN = 10
	R2_NOP = 11
	R2_MERGENOTPEN = 12
	R2_COPYPEN = 13
	R2_MERGEPENNOT = 14
	R2_MERGEPEN = 15
	R2_WHITE = 16
	R2_LAST = 16
End Enum
