' Where text sits on a page; None, being 0, is the default placement.
Namespace PrintDocument
Public Enum TextPlacement
	None = 0
	Header = 1
	Footer = 2
End Enum
End Namespace
