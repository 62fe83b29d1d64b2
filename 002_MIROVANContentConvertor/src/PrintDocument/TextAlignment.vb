' Horizontal text alignment with explicit values; Left, being 0, is the enum's default.
Namespace PrintDocument
Public Enum TextAlignment
	Left = 0
	Center = 1
	Right = 2
End Enum
End Namespace
