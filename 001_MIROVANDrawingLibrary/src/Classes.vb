' Provides helpers for locating, reading and writing text resources by URI, for converting,
' resizing, rotating and JPEG-encoding images, and for editing such values in a property grid.
' DataURIBuilder's File setter splits a string into scheme, host, port, credentials and path,
' falling back to ParseURI when System.Uri rejects it. ReadTextFile and WriteTextFile then use
' that state to choose between local file IO and WebClient. ImageFunctions holds only shared
' methods; its resize overloads all end in the Bitmap version, which letterboxes. The remaining
' classes capture image metadata, paint file thumbnails, list printer paper kinds and limit which
' item types a collection editor offers.
Imports System.Drawing.Printing
Imports System.Drawing.Imaging
Imports System.Drawing.Design
Imports System.ComponentModel
Imports System.Windows.Forms.Design

#Region " DataURIBuilder Class "
''' <summary>
''' Allows for Creating URIs and DataURIs
''' </summary>
''' <remarks></remarks>
<System.Serializable()> _
<TypeConverter(GetType(DataURIPropertiesConverter))> _
Public Class DataURIBuilder
    Inherits DataURIBuilderBase

#Region " Constructors "
    ''' <summary>
    ''' Allows for Creating URIs and DataURIs
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Allows for Creating URIs and DataURIs
    ''' </summary>
    ''' <param name="Uri"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Uri As String)
        MyBase.New(Uri)
    End Sub

    ''' <summary>
    ''' Allows for Creating URIs and DataURIs
    ''' </summary>
    ''' <param name="Uri"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal Uri As System.Uri)
        MyBase.New(Uri)
    End Sub
#End Region

#Region " Properties "
    ''' <summary>
    ''' The getter gives a local path for file URIs, using GetNoPath instead when m_NoPath is set,
    ''' and the base ToString text for anything else. The setter fills the builder's parts from the
    ''' text.
    ''' </summary>
    <Editor(GetType(UIFilenameEditor), GetType(UITypeEditor)), Category("Location"), _
     RefreshProperties(RefreshProperties.All), OpenFile, _
     FileDialogFilter("All files (*.*)|*.*"), _
     DisplayName("File"), _
     Description("The File resource referenced by the URI.")> _
    Public Overridable Property File() As String
        Get
            Dim StrFile As String
            If Me.IsFile Then
                If m_NoPath Then
                    StrFile = Me.GetNoPath()
                Else
                    StrFile = Me.URI.LocalPath
                End If
            Else
                StrFile = MyBase.ToString()
            End If
            Return StrFile
        End Get
        Set(ByVal value As String)
            Dim NewIndex As Integer
            Dim IndexOf As Integer
            Dim StrUserName, StrPassword As String
            Dim NewURI As Uri = Nothing
            'Reset
            m_IsParsed = False
            ' Both start empty, so assigning a URI without user info at the end of the Try also
            ' clears any credentials held from an earlier value.
            StrUserName = ""
            StrPassword = ""
            'Parsing
            If Not String.IsNullOrEmpty(value) Then
                Try
                    ' Trimming happens before the Try, so the Catch passes the same trimmed text
                    ' to ParseURI.
                    value = Microsoft.VisualBasic.Trim(value)
                    ' System.Uri throws for relative or malformed text, which sends the trimmed
                    ' value to ParseURI. An exception from any of the property assignments below
                    ' also ends up there.
                    NewURI = New Uri(value)
                    Scheme = NewURI.Scheme
                    Host = NewURI.Host
                    Port = NewURI.Port

                    ' User info is split at its first colon and each half is unescaped. For
                    ' example "alice:se:cret" gives IndexOf 5, user name "alice", NewIndex 6 and
                    ' password "se:cret". User info without any colon leaves both values empty.
                    If Not String.IsNullOrEmpty(NewURI.UserInfo) Then
                        If NewURI.UserInfo.Contains(":") Then
                            IndexOf = NewURI.UserInfo.IndexOf(":")
                            If IndexOf <> -1 Then
                                StrUserName = System.Uri.UnescapeDataString(NewURI.UserInfo.Substring(0, IndexOf))
                                NewIndex = IndexOf + 1
                                StrPassword = System.Uri.UnescapeDataString(NewURI.UserInfo.Substring(NewIndex, NewURI.UserInfo.Length - NewIndex))
                            End If
                        End If
                    End If

                    ' AbsolutePath excludes the query and fragment, so those parts of the text are
                    ' not carried into Path here.
                    Path = NewURI.AbsolutePath
                    UserName = StrUserName
                    Password = StrPassword
                Catch ex As Exception
                    ParseURI(value)
                End Try
            Else
                ' A null or empty value resets the builder through Clear instead of parsing.
                Clear()
            End If
        End Set
    End Property
#End Region

#Region " Methods "
    ''' <summary>
    ''' Returns GetLocation's text, falling back to URI.ToString when GetLocation throws or returns
    ''' an empty string.
    ''' </summary>
    Public Overridable Function GetBuilder() As String
        Dim StrBuilder As String = String.Empty
        Try
            StrBuilder = Me.GetLocation()
        Catch ex As Exception
            StrBuilder = URI.ToString
        End Try
        If String.IsNullOrEmpty(StrBuilder) Then
            StrBuilder = URI.ToString
        End If
        Return StrBuilder
    End Function

    ''' <summary>
    ''' Wraps the name in a builder, so a plain path and a URL follow the same dispatch as the
    ''' builder overload.
    ''' </summary>
    Public Shared Function ReadTextFile(ByVal FileName As String) As String
        Dim Builder As New DataURIBuilder(FileName)
        Return ReadTextFile(Builder)
    End Function
    ''' <summary>
    ''' When URI is set, a file URI is read from its local path and any other absolute URI is
    ''' downloaded without credentials. Otherwise a URI is built from GetHostPath and fetched with
    ''' the builder's credentials as UTF-8. A URI that matches neither branch returns an empty
    ''' string.
    ''' </summary>
    Public Shared Function ReadTextFile(ByVal DataURI As DataURIBuilder) As String
        Dim StrContents As String = String.Empty
        Dim ServerURI As System.Uri = Nothing
        ServerURI = DataURI.URI
        If Not ServerURI Is Nothing Then
            If ServerURI.IsFile Then
                StrContents = System.IO.File.ReadAllText(ServerURI.LocalPath)
            ElseIf ServerURI.IsAbsoluteUri Then
                Using WebClient As New System.Net.WebClient()
                    StrContents = WebClient.DownloadString(ServerURI)
                End Using
            End If
        Else
            ServerURI = New System.Uri(DataURI.GetHostPath)
            Using WebClient As New System.Net.WebClient()
                WebClient.Credentials = DataURI.GetCredentials
                ' Only this branch sets the encoding; the branch above decodes with the
                ' WebClient's default encoding.
                WebClient.Encoding = System.Text.Encoding.UTF8
                StrContents = WebClient.DownloadString(ServerURI)
            End Using
        End If
        Return StrContents
    End Function

    ''' <summary>
    ''' Wraps the name in a builder so that writing follows the same dispatch as ReadTextFile.
    ''' </summary>
    Public Shared Sub WriteTextFile(ByVal FileName As String, ByVal DataStr As String)
        Dim Builder As New DataURIBuilder(FileName)
        WriteTextFile(Builder, DataStr)
    End Sub
    ''' <summary>
    ''' Mirrors ReadTextFile. A file URI is overwritten whole with WriteAllText, and other absolute
    ''' URIs receive DataStr through WebClient.UploadString, which uses POST for HTTP by default.
    ''' Credentials are attached only when the URI comes from GetHostPath.
    ''' </summary>
    Public Shared Sub WriteTextFile(ByVal DataURI As DataURIBuilder, ByVal DataStr As String)
        Dim ServerURI As System.Uri = Nothing
        ServerURI = DataURI.URI
        If Not ServerURI Is Nothing Then
            If ServerURI.IsFile Then
                System.IO.File.WriteAllText(ServerURI.LocalPath, DataStr)
            ElseIf ServerURI.IsAbsoluteUri Then
                Using WebClient As New System.Net.WebClient()
                    WebClient.UploadString(ServerURI, DataStr)
                End Using
            End If
        Else
            ServerURI = New System.Uri(DataURI.GetHostPath)
            Using WebClient As New System.Net.WebClient()
                WebClient.Credentials = DataURI.GetCredentials
                WebClient.UploadString(ServerURI, DataStr)
            End Using
        End If
    End Sub
#End Region

End Class
#End Region

#Region " Image Functions "
Public Class ImageFunctions
    ''' <summary>
    ''' Encodes the image into memory in the given format and returns plain Base64, with no data URI
    ''' prefix.
    ''' </summary>
    Public Shared Function ImageToBase64(ByVal Image As Image, ByVal Format As Imaging.ImageFormat) As String
        Using ms As New System.IO.MemoryStream()
            Image.Save(ms, Format)
            Dim imageBytes As Byte() = ms.ToArray()
            Return Convert.ToBase64String(imageBytes)
        End Using
    End Function

    ''' <summary>
    ''' Image.FromFile keeps the file locked until the image is disposed, so the Using block
    ''' releases it once encoding is done.
    ''' </summary>
    Public Shared Function ImageToBase64(ByVal FileName As String, ByVal Width As Integer, ByVal Height As Integer) As String
        Using SourceImage As Image = Image.FromFile(FileName)
            Return ImageToBase64(SourceImage, Width, Height)
        End Using
    End Function
    Public Shared Function ImageToBase64(ByVal FileName As String, ByVal Width As Integer, ByVal Height As Integer, ByVal Format As Imaging.ImageFormat) As String
        Using SourceImage As Image = Image.FromFile(FileName)
            Return ImageToBase64(SourceImage, Width, Height, Format)
        End Using
    End Function
    ''' <summary>
    ''' With no format given, the resized copy is saved in the source's RawFormat, so a JPEG source
    ''' stays JPEG.
    ''' </summary>
    Public Shared Function ImageToBase64(ByVal Image As Image, ByVal Width As Integer, ByVal Height As Integer) As String
        Using ms As New System.IO.MemoryStream()
            Dim imageBytes As Byte()
            Using resizedImage As Image = ResizeImage(Image, Width, Height)
                resizedImage.Save(ms, Image.RawFormat)
            End Using
            imageBytes = ms.ToArray()
            Return Convert.ToBase64String(imageBytes)
        End Using
    End Function
    Public Shared Function ImageToBase64(ByVal Image As Image, ByVal Width As Integer, ByVal Height As Integer, ByVal Format As Imaging.ImageFormat) As String
        Using ms As New System.IO.MemoryStream()
            Dim imageBytes As Byte()
            Using resizedImage As Image = ResizeImage(Image, Width, Height)
                resizedImage.Save(ms, Format)
            End Using
            imageBytes = ms.ToArray()
            Return Convert.ToBase64String(imageBytes)
        End Using
    End Function
    ''' <summary>
    ''' An invalid Base64 string throws FormatException at the conversion. The caller owns the
    ''' returned image and, through it, the stream.
    ''' </summary>
    Public Shared Function Base64ToImage(ByVal Base64String As String) As Image
        Dim bytes As Byte() = System.Convert.FromBase64String(Base64String)
        Dim img As Image
        ' The stream stays open for the image's lifetime, as GDI+ reads from it later.
        Dim ms As New System.IO.MemoryStream(bytes, 0, bytes.Length)
        ms.Write(bytes, 0, bytes.Length)
        ' The True argument makes GDI+ apply any colour management data embedded in the image.
        img = Image.FromStream(ms, True)
        Return img
    End Function

    ''' <summary>
    ''' Maps RawFormat to a lowercase type name and returns an empty string for Nothing or for
    ''' formats not listed, such as Wmf, Icon or an in-memory bitmap. Note that it returns "jpeg",
    ''' never "jpg".
    ''' </summary>
    Public Shared Function ImageFormatToString(ByVal Image As Image) As String
        Dim ImageFileType As String = ""
        If Image Is Nothing Then Return ImageFileType
        ImageFileType = String.Empty
        If Image.RawFormat.Equals(ImageFormat.Bmp) Then
            ImageFileType = "bmp"
        ElseIf Image.RawFormat.Equals(ImageFormat.Emf) Then
            ImageFileType = "emf"
        ElseIf Image.RawFormat.Equals(ImageFormat.Exif) Then
            ImageFileType = "exif"
        ElseIf Image.RawFormat.Equals(ImageFormat.Gif) Then
            ImageFileType = "gif"
        ElseIf Image.RawFormat.Equals(ImageFormat.Jpeg) Then
            ImageFileType = "jpeg"
        ElseIf Image.RawFormat.Equals(ImageFormat.Png) Then
            ImageFileType = "png"
        ElseIf Image.RawFormat.Equals(ImageFormat.Tiff) Then
            ImageFileType = "tiff"
        End If
        Return ImageFileType
    End Function

    ''' <summary>
    ''' Png is the result for a null or empty name, no extension or an unknown one. For example
    ''' "photo.JPG" becomes ".jpg", then "jpg", then Jpeg, while "notes.txt" stays Png.
    ''' </summary>
    Public Shared Function FileNameToImageFormat(ByVal FileName As String) As Imaging.ImageFormat
        Dim ImageFormat As Imaging.ImageFormat = Imaging.ImageFormat.Png
        If String.IsNullOrEmpty(FileName) = False Then
            Dim Ext As String = IO.Path.GetExtension(FileName).ToLower
            ' GetExtension keeps the leading dot, so it is removed before the Select Case.
            If Ext.StartsWith(".") Then Ext = Ext.TrimStart("."c)
            Select Case Ext
                Case "bmp"
                    ImageFormat = Imaging.ImageFormat.Bmp
                Case "emf"
                    ImageFormat = Imaging.ImageFormat.Emf
                Case "exif"
                    ImageFormat = Imaging.ImageFormat.Exif
                Case "gif"
                    ImageFormat = Imaging.ImageFormat.Gif
                Case "jpeg"
                    ImageFormat = Imaging.ImageFormat.Jpeg
                Case "jpg"
                    ImageFormat = Imaging.ImageFormat.Jpeg
                Case "png"
                    ImageFormat = Imaging.ImageFormat.Png
                Case "tiff"
                    ImageFormat = Imaging.ImageFormat.Tiff
                Case "wmf"
                    ImageFormat = Imaging.ImageFormat.Wmf
            End Select
        End If
        Return ImageFormat
    End Function

    ''' <summary>
    ''' Scales both sides by Zoom, with CInt rounding half to even. A 640x480 image at 0.5 becomes
    ''' 320x240, while a 101-pixel side at 0.5 gives 50.5, which rounds to 50.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal SourceImage As Image, ByVal Zoom As Single) As Bitmap
        Dim Height As Integer = CInt(SourceImage.Height * Zoom)
        Dim Width As Integer = CInt(SourceImage.Width * Zoom)
        Return ResizeImage(SourceImage, Width, Height)
    End Function
    Public Shared Function ResizeImage(ByVal SourceImage As Image, ByVal TargetSize As Size) As Bitmap
        Return ResizeImage(SourceImage, TargetSize.Width, TargetSize.Height)
    End Function
    ''' <summary>
    ''' Copies the image into a temporary Bitmap that is disposed after drawing; the returned bitmap
    ''' is a separate object the caller must dispose.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal SourceImage As Image, ByVal TargetWidth As Integer, ByVal TargetHeight As Integer) As Bitmap
        Try
            Using bmSource As New Bitmap(SourceImage)
                Return ResizeImage(bmSource, TargetWidth, TargetHeight)
            End Using

        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' The result is always TargetWidth by TargetHeight in 32bpp ARGB. The source is scaled to fit
    ''' inside that area with its aspect ratio kept and is centred, and the unpainted margins remain
    ''' transparent.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal bmSource As Bitmap, ByVal TargetWidth As Integer, ByVal TargetHeight As Integer) As Bitmap
        Dim bmDest As New Bitmap(TargetWidth, TargetHeight, Imaging.PixelFormat.Format32bppArgb)
        Try
            Dim imageHeight As Double = bmSource.Height
            Dim imageWidth As Double = bmSource.Width
            Dim aspectRatio As Double = (imageWidth / imageHeight)

            Dim canvasHeight As Double = bmDest.Height
            Dim canvasWidth As Double = bmDest.Width
            Dim canvasAspectRatio As Double = (canvasWidth / canvasHeight)

            Dim renderHeight As Integer = bmDest.Height
            Dim renderWidth As Integer = bmDest.Width
            Dim offsetX As Integer = 0
            Dim offsetY As Integer = 0

            ' Equal ratios keep the full canvas size with no offset.
            If canvasAspectRatio = aspectRatio Then
            ElseIf canvasAspectRatio > aspectRatio Then
                renderWidth = Convert.ToInt32(Math.Floor(aspectRatio * renderHeight))
                offsetX = Convert.ToInt32(Math.Floor((bmDest.Width - renderWidth) / 2))
            Else
                renderHeight = Convert.ToInt32(Math.Floor((1 / aspectRatio) * renderWidth))
                offsetY = Convert.ToInt32(Math.Floor((bmDest.Height - renderHeight) / 2))
            End If

            Using DestGraphic As Graphics = Graphics.FromImage(bmDest)
                With DestGraphic
                    .CompositingQuality = Drawing2D.CompositingQuality.HighQuality
                    .InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    .PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
                    .SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    ' SourceOver blends the scaled image onto the transparent canvas, so alpha in
                    ' the source is preserved in the result.
                    .CompositingMode = Drawing2D.CompositingMode.SourceOver
                    .DrawImage(bmSource, offsetX, offsetY, renderWidth, renderHeight)
                End With
            End Using

        Catch ex As Exception
            Throw
        End Try

        Return bmDest
    End Function

    ''' <summary>
    ''' Rejects quality values outside 0 to 100 before encoding, then writes the file with the
    ''' installed JPEG encoder and a single quality parameter.
    ''' </summary>
    Public Shared Sub SaveJpeg(ByVal FileName As String, ByVal Image As System.Drawing.Image, ByVal Quality As Long)
        If Quality < 0 OrElse Quality > 100 Then
            Throw New ArgumentOutOfRangeException("Image Quality must be between 0 and 100.")
        End If
        Using EncoderParam As New Imaging.EncoderParameter(Imaging.Encoder.Quality, Quality)
            Dim EncoderInfo As Imaging.ImageCodecInfo = GetEncoderInfo("image/jpeg")
            Using EncoderParams = New Imaging.EncoderParameters(1)
                EncoderParams.Param(0) = EncoderParam
                Image.Save(FileName, EncoderInfo, EncoderParams)
            End Using
        End Using
    End Sub
    ''' <summary>
    ''' Encodes into the caller's stream and returns ToArray, which is the whole stream content,
    ''' including any bytes it held before this call.
    ''' </summary>
    Public Shared Function SaveJpeg(ByVal Stream As IO.MemoryStream, ByVal Image As System.Drawing.Image, ByVal Quality As Long) As Byte()
        If Quality < 0 OrElse Quality > 100 Then
            Throw New ArgumentOutOfRangeException("Image Quality must be between 0 and 100.")
        End If
        Using EncoderParam As New Imaging.EncoderParameter(Imaging.Encoder.Quality, Quality)
            Dim EncoderInfo As Imaging.ImageCodecInfo = GetEncoderInfo("image/jpeg")
            Using EncoderParams As New Imaging.EncoderParameters(1)
                EncoderParams.Param(0) = EncoderParam
                Image.Save(Stream, EncoderInfo, EncoderParams)
                Return Stream.ToArray()
            End Using
        End Using
    End Function
    ''' <summary>
    ''' Linear search for an exact MIME type match; returns Nothing when no installed encoder
    ''' matches.
    ''' </summary>
    Private Shared Function GetEncoderInfo(ByVal mimeType As String) As Imaging.ImageCodecInfo
        Dim j As Integer
        Dim encoders As Imaging.ImageCodecInfo()
        encoders = Imaging.ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1
            If encoders(j).MimeType = mimeType Then
                Return encoders(j)
            End If
        Next j
        Return Nothing
    End Function

    ''' <summary>
    ''' Rotates about the image centre. Integer sizes are divided as floating point, so an odd width
    ''' such as 101 gives a centre of 50.5.
    ''' </summary>
    Public Shared Function RotateImage(ByVal Image As Image, ByVal Angle As Single) As Bitmap
        Dim Offset As New PointF(Image.Width / 2, Image.Height / 2)
        Return RotateImage(Image, Offset, Angle)
    End Function
    ''' <summary>
    ''' The output has the source's size, so corners turned outside the frame are clipped and
    ''' uncovered areas stay empty. Angle is in degrees, and positive values turn clockwise on
    ''' screen.
    ''' </summary>
    Public Shared Function RotateImage(ByVal Image As Image, ByVal Offset As PointF, ByVal Angle As Single) As Bitmap
        If Image Is Nothing Then
            Throw New ArgumentNullException("Image")
        End If
        'Creating the new bitmap
        Dim returnBitmap As New Bitmap(Image.Width, Image.Height)
        ' Matching the source resolution makes DrawImage at a point, which uses the image's
        ' physical size, draw it pixel for pixel.
        returnBitmap.SetResolution(Image.HorizontalResolution, Image.VerticalResolution)
        'Creating a new graphics object from the bitmap
        Using g As Graphics = Graphics.FromImage(returnBitmap)
            'Setting the rotation point
            g.TranslateTransform(Offset.X, Offset.Y)

            'Rotating
            g.RotateTransform(Angle)
            'Resetting the rotation point
            g.TranslateTransform(-Offset.X, -Offset.Y)
            g.DrawImage(Image, New PointF(0, 0))
        End Using
        'End using automatically disposes of the Graphics object 
        Return returnBitmap
    End Function

    ''' <summary>
    ''' Matches an encoder by comparing its FormatID with the format's Guid as text. Returns Nothing
    ''' when no installed encoder handles the format.
    ''' </summary>
    Public Shared Function GetCodecInfo(ByVal ImageFormat As Imaging.ImageFormat) As ImageCodecInfo
        Dim d As Imaging.ImageCodecInfo
        Dim encoders() As ImageCodecInfo = ImageCodecInfo.GetImageEncoders()
        Dim foundCodec As ImageCodecInfo = Nothing
        For Each d In encoders
            If d.FormatID.ToString() = ImageFormat.Guid.ToString() Then
                foundCodec = d
                Exit For
            End If
        Next d
        Return foundCodec
    End Function
End Class
#End Region

#Region " Image Attributes "
''' <summary>
''' Defines the default Image Attributes (resize/rotate) for any form or object.
''' </summary>
''' <remarks>Defines the Image Attributes for any form or object.</remarks>
Public Class ImageAttributes

#Region " Image "
    ''' <summary>
    ''' The Physical Dimension of the Image.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Image Attributes"), DisplayName("Physical Dimension"), _
     Description("The Physical Dimension of the Image."), [ReadOnly](True)> _
     Public Property PhysicalDimension() As SizeF

    ''' <summary>
    ''' The Size of the Image.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Image Attributes"), DisplayName("Size"), _
     Description("The Size of the Image."), [ReadOnly](True)> _
     Public Overridable Property Size() As Size

    ''' <summary>
    ''' The Horizontal Resolution of the Image.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Image Attributes"), DisplayName("Horizontal Resolution"), _
     Description("The Horizontal Resolution of the Image."), [ReadOnly](True)> _
     Public Property HorizontalResolution() As Single

    ''' <summary>
    ''' The Vertical Resolution of the Image.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Image Attributes"), DisplayName("Vertical Resolution"), _
     Description("The Vertical Resolution of the Image."), [ReadOnly](True)> _
     Public Property VerticalResolution() As Single

    ''' <summary>
    ''' The Raw Format of the Image.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Image Attributes"), DisplayName("Raw Format"), _
     Description("The Raw Format of the Image."), [ReadOnly](True)> _
     Public Property RawFormat() As Imaging.ImageFormat

    ''' <summary>
    ''' The Pixel Format of the Image.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Image Attributes"), DisplayName("Pixel Format"), _
     Description("The Pixel Format of the Image."), [ReadOnly](True)> _
     Public Property PixelFormat() As Imaging.PixelFormat

    ''' <summary>
    ''' Copies six metadata values from the image and keeps no reference to the image itself.
    ''' </summary>
    Public Overridable Sub Load(ByVal Image As System.Drawing.Image)
        With Me
            .PhysicalDimension = Image.PhysicalDimension
            .Size = Image.Size
            .HorizontalResolution = Image.HorizontalResolution
            .VerticalResolution = Image.VerticalResolution
            .RawFormat = Image.RawFormat
            .PixelFormat = Image.PixelFormat
        End With
    End Sub
#End Region

End Class

''' <summary>
''' Makes Size editable in the grid and adds a RotateFlip setting that Load applies.
''' </summary>
Public Class ImageAttributesRF
    Inherits ImageAttributes

#Region " Image "
    ''' <summary>
    ''' The Size of the Image.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Image Attributes"), DisplayName("Size"), _
     Description("The Size of the Image."), [ReadOnly](False)> _
     Public Overrides Property Size() As Size

    ''' <summary>
    ''' The Rotate Flip Type of the Image.
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Category("Image Attributes"), DisplayName("Rotate Flip"), _
     Description("The Rotate Flip Type of the Image.")> _
     Public Property RotateFlip() As System.Drawing.RotateFlipType

    ''' <summary>
    ''' Metadata is captured before RotateFlip runs, so after a 90-degree rotation the stored Size
    ''' still has the unrotated width and height. The flip changes the caller's image in place, and
    ''' the default RotateNoneFlipNone leaves it unchanged.
    ''' </summary>
    Public Overrides Sub Load(ByVal Image As System.Drawing.Image)
        MyBase.Load(Image)
        Image.RotateFlip(Me.RotateFlip)
    End Sub
#End Region

End Class
#End Region

#Region " Image Value Editor "
''' <summary>
''' Adds a thumbnail of the selected file to the file-name picker inherited from FileNameEditor.
''' </summary>
Public Class ImageValueEditor
    Inherits FileNameEditor
    Public Sub New()
        MyBase.New()
    End Sub
    Public Overrides Function GetPaintValueSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function
    Public Overrides Sub PaintValue(ByVal e As System.Drawing.Design.PaintValueEventArgs)
        Dim Picture = CType(e.Value, System.String)
        ' Only existing files are loaded, and any load or draw error is swallowed, so a bad file
        ' simply paints no thumbnail.
        If Not String.IsNullOrEmpty(Picture) AndAlso IO.File.Exists(Picture) Then
            Try
                ' Disposing the image right after drawing keeps the file from staying locked
                ' between repaints.
                Using SelectedImage As System.Drawing.Image = System.Drawing.Image.FromFile(Picture)
                    e.Graphics.DrawImage(SelectedImage, e.Bounds)
                End Using
            Catch ex As Exception
                'Ignore Errors
            End Try
        End If
        MyBase.PaintValue(e)
    End Sub  ' PaintValue
End Class
#End Region

#Region " Paper Selection Editor "
''' <summary>
''' Turns a string property into an exclusive dropdown of paper kinds offered by the default
''' printer.
''' </summary>
Public Class PaperKindSelectionConverter
    Inherits StringConverter
    Public Sub New()

    End Sub 'New
    Public Overrides Function GetStandardValuesSupported(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function 'GetStandardValuesSupported
    Public Overrides Function GetStandardValuesExclusive(ByVal context As ITypeDescriptorContext) As Boolean
        Return True
    End Function 'GetStandardValuesExclusive

    ''' <summary>
    ''' Strings are parsed case-sensitively as PaperKind names, and numeric text is also accepted by
    ''' Enum.Parse. An unknown name becomes an ArgumentException, and non-string values go to the
    ''' base converter.
    ''' </summary>
    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then
            Try
                Return CType([Enum].Parse(GetType(Printing.PaperKind), value.ToString), PaperKind)
            Catch ex As Exception
                Throw New ArgumentException("Can not convert '" & CType(value, String) & "' to type " & value.[GetType]().ToString())
            End Try
        End If
        Return MyBase.ConvertFrom(context, culture, value)
    End Function
    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As Type) As Object
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function
    ''' <summary>
    ''' Lists every paper size kind reported by the default printer except Custom. A kind appears
    ''' once for each paper size of that kind, so duplicates are possible.
    ''' </summary>
    Public Overrides Function GetStandardValues(ByVal context As ITypeDescriptorContext) As StandardValuesCollection
        Dim list As New Collections.ObjectModel.Collection(Of PaperKind)
        Dim settings As New System.Drawing.Printing.PrinterSettings()
        If settings IsNot Nothing Then
            For Each ps As PaperSize In settings.PaperSizes
                If ps.Kind <> PaperKind.Custom Then
                    list.Add(ps.Kind)
                End If
            Next ps
        End If
        Return (New StandardValuesCollection(list))
    End Function
End Class
#End Region

#Region " ScreenMultiCollectionEditor "
Public Class ScreenMultiCollectionEditor2
    Inherits ScreenMultiCollectionEditor
    ''' <summary>
    ''' Shared, so one list limits every instance of this editor.
    ''' </summary>
    Public Shared Property IncludedTypes As Type()
    Public Sub New(ByVal Type As System.Type)
        MyBase.New(Type)

    End Sub
    Public Sub New(ByVal Type As System.Type, ByVal Text As String)
        MyBase.New(Type, Text)

    End Sub
    ''' <summary>
    ''' When a base type and IncludedTypes are both set, returns only the included types defined in
    ''' the base type's assembly, in IncludedTypes order. If none match, the result is an empty
    ''' array and the base list is not used.
    ''' </summary>
    Protected Overrides Function CreateNewItemTypes() As System.Type()
        Dim GetTypes As New List(Of Type)
        If m_BaseType IsNot Nothing AndAlso IncludedTypes IsNot Nothing Then
            Dim AllTypes = System.Reflection.Assembly.GetAssembly(m_BaseType).GetTypes
            For Each ValidType In IncludedTypes
                If AllTypes IsNot Nothing AndAlso AllTypes.Contains(ValidType) Then
                    GetTypes.Add(ValidType)
                End If
            Next
            Return GetTypes.ToArray
        Else
            Return MyBase.CreateNewItemTypes()
        End If
    End Function
End Class
#End Region
