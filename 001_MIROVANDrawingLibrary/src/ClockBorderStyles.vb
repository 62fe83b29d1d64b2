<Flags()> _
Public Enum ClockBorderStyles
    None = 0
    [Round] = 1
    [FixedSingle] = 2
    RoundFrame = 4
    ''' <summary>
    ''' Combined members: RoundFixedSingle is 1 Or 4 = 5, FixedSingleRoundFrame is 2 Or 4 = 6.
    ''' </summary>
    RoundFixedSingle = Round Or RoundFrame
    FixedSingleRoundFrame = FixedSingle Or RoundFrame
    ''' <summary>
    ''' The two looks of the clock shape: a round face with its frame ring, or a round face
    ''' alone.
    ''' </summary>
    Style3D = [Round] Or RoundFrame
    StyleNormal = [Round]
End Enum
