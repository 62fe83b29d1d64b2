Namespace Global.Helpers
    ''' <summary>
    ''' Helpers the property classes use when they read colours back from their HTML strings.
    ''' </summary>
    Friend Module Functions
        ''' <summary>
        ''' The colour an HTML string names ("#FF0080", "Red"), the reverse of
        ''' ColorTranslator.ToHtml; an empty string gives Color.Empty.
        ''' </summary>
        Public Function getColor(ByVal value As String) As Color
            Return ColorTranslator.FromHtml(value)
        End Function
    End Module

    ''' <summary>
    ''' Defaults of the property classes.
    ''' </summary>
    Friend NotInheritable Class Constants
        ''' <summary>
        ''' Where a linear gradient reaches its end colour, as a share of its length [0..1].
        ''' </summary>
        Public Const DEFAULT__END_COLOR_POSITION As Single = 1.0F
    End Class
End Namespace
