Imports System.Drawing.Imaging

''' <summary>
''' File dialog filters for the image formats that GDI+ can read.
''' </summary>
Public Module FileSupportMod

    ''' <summary>
    ''' "Image Files" with every decoder's extensions, then one entry per decoder, then all files.
    ''' Example: "Image Files|*.BMP;*.JPG;...|BMP (*.BMP)|*.BMP|...|All Files (*.*)|*.*".
    ''' </summary>
    Public Function GetImageFilter() As String
        Dim all As New List(Of String)
        Dim entries As New List(Of String)
        For Each codec As ImageCodecInfo In ImageCodecInfo.GetImageDecoders()
            all.Add(codec.FilenameExtension)
            entries.Add(String.Format("{0} ({1})|{1}", codec.FormatDescription, codec.FilenameExtension))
        Next
        Return "Image Files|" & String.Join(";", all) & "|" & String.Join("|", entries) & "|All Files (*.*)|*.*"
    End Function

End Module
