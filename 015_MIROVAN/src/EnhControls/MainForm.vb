Namespace EnhControls

    ''' <summary>
    ''' The program's main window as the controls read their colours from it: very light and very
    ''' dark shades of its back colour (of the system control colour while no window is open).
    ''' </summary>
    Public Class MainForm

        Private ReadOnly m_Form As Form

        Public Sub New(ByVal form As Form)
            m_Form = form
        End Sub

        Private ReadOnly Property BaseColor As Color
            Get
                If m_Form Is Nothing Then Return SystemColors.Control
                Return m_Form.BackColor
            End Get
        End Property

        Public Function VeryLightColor() As Color
            Return ControlPaint.LightLight(BaseColor)
        End Function

        Public Function VeryDarkColor() As Color
            Return ControlPaint.DarkDark(BaseColor)
        End Function

    End Class

    Public Module MainForms
        ''' <summary>
        ''' The program's main window: the first window it opened.
        ''' </summary>
        Public Function GetMainForm() As MainForm
            Dim form As Form = Nothing
            If Application.OpenForms.Count > 0 Then form = Application.OpenForms(0)
            Return New MainForm(form)
        End Function
    End Module

End Namespace
