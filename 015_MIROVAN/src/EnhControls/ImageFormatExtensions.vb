Imports System.Runtime.CompilerServices

Namespace EnhControls
    Public Module ImageFormatExtensions
        ''' <summary>
        ''' The ImageFormat a file extension (without its dot) names, matched to the ImageFormat
        ''' property names whatever the case: "png" gives Png; "jpg", "tif" and "ico" give Jpeg, Tiff
        ''' and Icon. An unknown extension gives Nothing.
        ''' </summary>
        <Extension()>
        Public Function ToImageFormat(ByVal extension As String) As Drawing.Imaging.ImageFormat
            Dim name As String = extension
            Select Case extension.ToLowerInvariant()
                Case "jpg" : name = "Jpeg"
                Case "tif" : name = "Tiff"
                Case "ico" : name = "Icon"
            End Select
            Dim formatProperty As Reflection.PropertyInfo = GetType(Drawing.Imaging.ImageFormat).GetProperty(name, Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.IgnoreCase)
            If formatProperty Is Nothing Then Return Nothing
            Return TryCast(formatProperty.GetValue(Nothing, Nothing), Drawing.Imaging.ImageFormat)
        End Function
    End Module
End Namespace
