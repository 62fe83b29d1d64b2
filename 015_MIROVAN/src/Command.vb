''' <summary>
''' An action kept to be run later with a parameter, as the properties window runs its save.
''' </summary>
Public Class Command(Of T)

    Private ReadOnly _execute As Action(Of T)

    Public Sub New(ByVal execute As Action(Of T))
        _execute = execute
    End Sub

    ''' <summary>
    ''' Runs the action with the given parameter.
    ''' </summary>
    Public Sub Execute(ByVal parameter As T)
        _execute(parameter)
    End Sub

End Class
