''' <summary>
''' Placement of the content editor's dialogs.
''' </summary>
Public Module FormFunctions

    ''' <summary>
    ''' Centres the form in what holds it: its MDI parent's or parent control's client area, else
    ''' its owner, else the working area of the screen it is on.
    ''' </summary>
    Public Sub CenterFormInContainer(ByVal oForm As Form)
        Dim area As Rectangle
        If oForm.Parent IsNot Nothing Then
            area = oForm.Parent.ClientRectangle
        ElseIf oForm.MdiParent IsNot Nothing Then
            area = oForm.MdiParent.ClientRectangle
        ElseIf oForm.Owner IsNot Nothing Then
            area = oForm.Owner.Bounds
        Else
            area = Screen.FromControl(oForm).WorkingArea
        End If
        oForm.StartPosition = FormStartPosition.Manual
        oForm.Location = New Point(area.Left + (area.Width - oForm.Width) \ 2, area.Top + (area.Height - oForm.Height) \ 2)
    End Sub

End Module
