' Stand-in for the device and desktop host that the designer's windows ask about (whether they
' run on a phone, a handheld or a tablet, and the window settings the host keeps), which can't be
' had. The programs here run on a desktop: none of the three device kinds applies, and the host
' keeps no window settings between runs, so a window keeps the place and size its designer gave it.

Public Module HostDevice

    ''' <summary>
    ''' Whether the program runs on a phone.
    ''' </summary>
    Public ReadOnly Property IsMobile As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Whether the program runs on a handheld device.
    ''' </summary>
    Public ReadOnly Property IsHandheld As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Whether the program runs on a tablet.
    ''' </summary>
    Public ReadOnly Property IsTablet As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Applies the settings the host keeps for the window; the desktop host keeps none.
    ''' </summary>
    Public Sub ReadDataSettings(ByVal window As Form)
    End Sub

End Module
