Imports System.ComponentModel
Namespace Global.Converters
    ''' <summary>
    ''' Named by the Hatch class attribute: lets the property grid expand a Hatch into its pen
    ''' colour, back colour and style.
    ''' </summary>
    Friend Class HatchConverter
        Inherits ExpandableObjectConverter
    End Class
End Namespace
