' Turns a colour into HTML text for PenColorString: named colours by name, others as uppercase
' #RRGGBB without alpha, so (255, 128, 0) becomes #FF8000, and Color.Empty becomes an empty
' string.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization
Friend Class Util

    Public Shared Function GetHTMLColorString(ByVal color As Color) As String
        If color.IsNamedColor Then
            If Not color = System.Drawing.Color.Empty Then
                Return color.Name
            End If
        End If

        If Not color = System.Drawing.Color.Empty Then
            Return "#" & color.R.ToString("X2") & color.G.ToString("X2") & color.B.ToString("X2")

        End If
        Return String.Empty

    End Function

End Class
