' Lists the drawing options for the enhanced controls: borders, clock faces, hands, markers, paint
' objects, shadows, shapes and symbols.
Namespace EnhControls
#Region " Enumerations "

    Public Enum BorderStyles As Integer
        None = 0
        FixedSingle = 1
        Fixed3D = 2
        Sunken = 3
    End Enum

    Public Enum CenterStyle As Integer
        Regular = 0
        Star8 = 1
        Octagon = 2
    End Enum

    ''' <summary>
    ''' Bit values combine: RoundFixedSingle = 5 is Round (1) Or RoundFrame (4), and
    ''' FixedSingleRoundFrame = 6 is FixedSingle (2) Or RoundFrame (4).
    ''' </summary>
    <Flags()>
    Public Enum ClockBorderStyles As Integer
        None = 0
        Round = 1
        FixedSingle = 2
        RoundFrame = 4
        RoundFixedSingle = 5
        FixedSingleRoundFrame = 6
    End Enum

    Public Enum HandMotion As Integer
        ''' <summary>
        ''' Step is bracketed because it is a Visual Basic keyword.
        ''' </summary>
        [Step] = 0
        Sweep = 1
    End Enum

    Public Enum HandStyle As Integer
        Regular = 0
        Pointed = 1
    End Enum

    Public Enum MarkerStyle As Integer
        Regular = 0
        Ring = 1
        Triangle = 2
    End Enum

    Public Enum PaintObject As Integer
        Pen = 0
        Brush = 1
    End Enum

    ''' <summary>
    ''' The corners run clockwise from TopLeft, with the same values as
    ''' DataReportEngine.ShadowPositions.
    ''' </summary>
    Public Enum ShadowPositions As Integer
        TopLeft = 0
        TopRight = 1
        BottomRight = 2
        BottomLeft = 3
    End Enum

    Public Enum Shapes As Integer
        Rectangle = 0
        Circle = 1
        Hexagon = 2
        Triangle = 3
    End Enum

    Public Enum SymbolStyle As Integer
        Numeric = 0
        Classic = 1
    End Enum

#End Region
End Namespace
