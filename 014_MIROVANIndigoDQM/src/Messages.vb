''' <summary>
''' The texts of the program's messages.
''' </summary>
Friend Module Messages

    Friend Const res120Exception As String = "Exception"
    Friend Const CannotSaveData As String = "The data cannot be saved: there is no data XML to save"

End Module
