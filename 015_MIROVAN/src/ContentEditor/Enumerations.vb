' Defines editor state values: font size steps, document ready states and the kind of selection
' that is active.
Namespace ContentEditor
#Region " Enumerations "

    ''' <summary>
    ''' Each value is one below the size it names, so Three = 2; NA = 7 comes after the seven sizes.
    ''' </summary>
    Public Enum FontSize As Integer
        One = 0
        Two = 1
        Three = 2
        Four = 3
        Five = 4
        Six = 5
        Seven = 6
        NA = 7
    End Enum

    Public Enum ReadyState As Integer
        Uninitialized = 0
        Loading = 1
        Loaded = 2
        Interactive = 3
        Complete = 4
    End Enum

    Public Enum SelectionType As Integer
        Text = 0
        Control = 1
        None = 2
    End Enum

#End Region
End Namespace
