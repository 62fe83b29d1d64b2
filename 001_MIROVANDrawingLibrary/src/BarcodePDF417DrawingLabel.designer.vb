Partial Class BarcodePDF417DrawingLabel
    '''<summary>
    '''components Variable
    '''</summary>
    Friend WithEvents components As Global.System.ComponentModel.IContainer

    '''<summary>
    '''Dispose method
    '''</summary>
    Friend Overloads Sub Dispose() 
        If Me.disposedValue Then
        Else
            disposedValue = True
            MyBase.Dispose()
            If disposing Then
                If (Not (Me.components) Is Nothing) Then
                    Me.components.Dispose
                End If
            End If
        End If
    End Sub

End Class
