' Page orientation choices; Portrait is 0, so it is the default value of the enum.
Namespace PrintDocument
Public Enum PageOrientation
	Portrait = 0
	Landscape
End Enum
End Namespace
