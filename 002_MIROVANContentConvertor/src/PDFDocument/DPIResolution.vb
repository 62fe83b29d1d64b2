Namespace PDFDocument
''' <summary>
''' Each member's value equals its dots per inch, so casting to Integer gives the DPI.
''' </summary>
Public Enum DPIResolution
	Very_Low_75_Dpi = 75 'not recomended
	Low_150_Dpi = 150 'not recomended
	Medium_300_Dpi = 300
	High_600_Dpi = 600
	Max_1200_Dpi = 1200
End Enum
End Namespace
