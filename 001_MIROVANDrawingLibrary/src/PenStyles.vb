' Pen style codes that pack several fields into one integer: the dash style lies under
' PS_STYLE_MASK, and the end cap, join and pen type lie under their own mask bits.
Imports System.Drawing.Drawing2D
Public Enum PenStyles
    PS_SOLID
    PS_DASH
    PS_DOT
    PS_DASHDOT
    PS_DASHDOTDOT
    PS_NULL
    PS_INSIDEFRAME
    PS_USERSTYLE
    PS_ALTERNATE
    PS_STYLE_MASK = &HF
    PS_ENDCAP_ROUND = &H0
    PS_ENDCAP_SQUARE = &H100
    PS_ENDCAP_FLAT = &H200
    PS_ENDCAP_MASK = &HF00
    PS_JOIN_ROUND = &H0
    PS_JOIN_BEVEL = &H1000
    PS_JOIN_MITER = &H2000
    PS_JOIN_MASK = &HF000
    PS_COSMETIC = &H0
    PS_GEOMETRIC = &H10000
    PS_TYPE_MASK = &HF0000
End Enum
