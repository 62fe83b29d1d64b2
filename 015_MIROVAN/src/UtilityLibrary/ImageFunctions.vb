' Converts, resizes, rotates and encodes System.Drawing images. The Base64 conversions push an
' image through a MemoryStream and return the encoded bytes as Base64. Some first load the image
' from a file path, and some first scale it with ResizeImage. Base64ToImage turns the text back
' into an image. Every resize overload funnels into the Size-based ResizeImage, which fits the
' image inside a bounding box without enlarging it and paints it onto a white background. JPEG
' saving looks up the encoder by the format's GUID so that a quality setting can be passed. The
' ImageAttributes class groups read-only image properties under one category for display in a
' property grid.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO

Namespace UtilityLibrary
''' <summary>
''' All members are Shared and the class holds no fields, so calls are independent of each other and
''' need no instance.
''' </summary>
Public Class ImageFunctions
    ''' <summary>
    ''' Saves the image in the given format into a memory stream and returns the stream's bytes as
    ''' Base64; the caller's image is left open.
    ''' </summary>
    Public Shared Function ImageToBase64(
    ByVal e As Image,
    ByVal p As ImageFormat) As String
        Dim base64String As String = ""
        Using stream As MemoryStream = New MemoryStream()
            Dim imageBytes() As Byte
            e.Save(stream, p)
            imageBytes = stream.ToArray()
            base64String = Convert.ToBase64String(imageBytes)
        End Using
        Return base64String
    End Function

    ''' <summary>
    ''' Loads the file at path e, scales it to fit within p by s pixels and returns Base64 of BMP
    ''' bytes, so the output length follows the scaled pixel count rather than the file's own
    ''' compression.
    ''' </summary>
    Public Shared Function ImageToBase64(
    ByVal e As String,
    ByVal p As Integer,
    ByVal s As Integer) As String
        Dim base64String As String = ""
        Using stream As MemoryStream = New MemoryStream()
            Dim imageBytes() As Byte
            Dim _Image As Image
            Using oBmp As Bitmap = New Bitmap(e)
                ' Disposing the source bitmap right after this call is fine because ResizeImage
                ' has already drawn it into a separate new bitmap.
                _Image = ResizeImage(oBmp, p, s)
            End Using
            Using _Image
                _Image.Save(stream, ImageFormat.Bmp)
            End Using
            imageBytes = stream.ToArray()
            base64String = Convert.ToBase64String(imageBytes)
        End Using
        Return base64String
    End Function

    ''' <summary>
    ''' Same path as the BMP overload above but encodes with format x, for example ImageFormat.Png
    ''' for a shorter result.
    ''' </summary>
    Public Shared Function ImageToBase64(
    ByVal e As String,
    ByVal p As Integer,
    ByVal s As Integer,
    ByVal x As ImageFormat) As String
        Dim base64String As String = ""
        Using stream As MemoryStream = New MemoryStream()
            Dim imageBytes() As Byte
            Dim _Image As Image
            Using oBmp As Bitmap = New Bitmap(e)
                _Image = ResizeImage(oBmp, p, s)
            End Using
            Using _Image
                _Image.Save(stream, x)
            End Using
            imageBytes = stream.ToArray()
            base64String = Convert.ToBase64String(imageBytes)
        End Using
        Return base64String
    End Function

    ''' <summary>
    ''' Works on an image already in memory; it is copied into a temporary bitmap that is disposed
    ''' once the scaled copy exists, so the caller's image is neither changed nor disposed.
    ''' </summary>
    Public Shared Function ImageToBase64(
    ByVal e As Image,
    ByVal p As Integer,
    ByVal s As Integer) As String
        Dim base64String As String = ""
        Using stream As MemoryStream = New MemoryStream()
            Dim imageBytes() As Byte
            Dim _Image As Image
            Using oBmp As Bitmap = New Bitmap(e)
                _Image = ResizeImage(oBmp, p, s)
            End Using
            Using _Image
                _Image.Save(stream, ImageFormat.Bmp)
            End Using
            imageBytes = stream.ToArray()
            base64String = Convert.ToBase64String(imageBytes)
        End Using
        Return base64String
    End Function

    ''' <summary>
    ''' Same path as the in-memory overload above but encodes with format x.
    ''' </summary>
    Public Shared Function ImageToBase64(
        ByVal e As Image,
        ByVal p As Integer,
        ByVal s As Integer,
        ByVal x As ImageFormat) As String
        Dim base64String As String = ""
        Using stream As MemoryStream = New MemoryStream()
            Dim imageBytes() As Byte
            Dim _Image As Image
            Dim oBmp As Bitmap = New Bitmap(e)
            _Image = ResizeImage(oBmp, p, s)
            _Image.Save(stream, x)
            imageBytes = stream.ToArray()
            base64String = Convert.ToBase64String(imageBytes)
        End Using
        Return base64String
    End Function

    Public Shared Function Base64ToImage(
        ByVal e As String) As Image
        ' Convert.FromBase64String throws a FormatException for text that is not valid Base64,
        ' before any stream or image is created.
        Dim data As Byte() = Convert.FromBase64String(e)
        ' The stream stays open for the lifetime of the returned image, as GDI+ requires.
        Dim stream As MemoryStream = New MemoryStream(data)
        Return Image.FromStream(stream)
    End Function

    ''' <summary>
    ''' RawFormat is compared with the known format objects; any format other than PNG, including
    ''' GIF, BMP and TIFF, is reported as "jpg".
    ''' </summary>
    Public Shared Function ImageFormatToString(
        ByVal e As Image) As String
        If e.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Jpeg) Then
            Return "jpg"
        ElseIf e.RawFormat.Equals(System.Drawing.Imaging.ImageFormat.Png) Then
            Return "png"
        Else
            Return "jpg"
        End If
    End Function

    ''' <summary>
    ''' Matching uses Contains on the lowercased name rather than checking the ending, so the first
    ''' test that hits wins: "photo.jpg.png" gives Jpeg, "scan.TIFF" gives Tiff, and a name with no
    ''' known extension gives Bmp.
    ''' </summary>
    Public Shared Function FileNameToImageFormat(
        ByVal e As String) As ImageFormat
        If e.ToLower.Contains(".jpg") OrElse e.ToLower.Contains(".jpeg") Then
            Return ImageFormat.Jpeg
        ElseIf e.ToLower.Contains(".tiff") OrElse e.ToLower.Contains(".tif") Then
            Return ImageFormat.Tiff
        ElseIf e.ToLower.Contains(".png") Then
            Return ImageFormat.Png
        ElseIf e.ToLower.Contains(".gif") Then
            Return ImageFormat.Gif
        End If
        Return ImageFormat.Bmp
    End Function

    ''' <summary>
    ''' Uses p for both sides, giving a square bounding box; p is a Single and is converted to whole
    ''' pixels when the Size is built.
    ''' </summary>
    Public Shared Function ResizeImage(
        ByVal e As Image,
        ByVal p As Single) As Bitmap
        Dim Size1 As New Size(p, p)
        Return ResizeImage(e, Size1)
    End Function

    Public Shared Function ResizeImage(ByVal e As Image,
    ByVal p As Size) As Bitmap

        '******************************************************************************************
        ' Purpose Given an input image, resize it and keep its aspect ratio
        '******************************************************************************************

        Dim neww, newh, oldw, oldh, percenth, percentw As Integer
        ' "/" between Integers in Visual Basic yields a Double, so the ratios below keep their
        ' fractions instead of truncating to 0.
        Dim percent As Double
        ' Calculate new image size
        newh = p.Height
        neww = p.Width
        oldh = e.Height
        oldw = e.Width

        ' Worked cases for a 400 by 400 box: an 800x600 image takes min(0.5, 0.667) = 0.5 and
        ' becomes 400x300; a 300x600 image reaches the next branch with 400/600 ≈ 0.667 and
        ' becomes 200x400; a 200x100 image matches no shrinking test and keeps percent = 1, so
        ' images are never enlarged.
        If oldw > neww Then    ' if the original image is wider than the proposed new image
            ' use the smaller of the width and height ratios so that
            ' both sides fit inside the proposed new image
            percent = Math.Min(neww / oldw, newh / oldh)
            ' Otherwise, if the original image is taller than the proposed new image
            ' When the original image isn't wider than it is tall, then use newW to newH ratio
            ' when the original image is narrower than the container
        ElseIf oldw < neww AndAlso oldh > newh Then
            percent = (newh / oldh)
        ElseIf oldw = neww AndAlso oldh > newh Then
            percent = (newh / oldh)
        ElseIf oldh < newh AndAlso oldw > neww Then
            percent = (newh / oldw)
        Else
            percent = 1 ' the original image is smaller than the new image shell
        End If

        ' CInt rounds to the nearest integer, so a product such as 399.9999 still gives 400; the
        ' new bitmap has exactly the scaled size, not the size of the box.
        newh = CInt(oldh * percent)     ' calculate new height
        neww = CInt(oldw * percent)     ' and width as per the height 

        ' Got this far, guess we better resize the image
        Dim thumbnailBitmap As New Bitmap(neww, newh)
        Using thumbnailGraph As Graphics = Graphics.FromImage(thumbnailBitmap)
            ' These settings trade drawing speed for smoother downscaling.
            thumbnailGraph.CompositingQuality = CompositingQuality.HighQuality
            thumbnailGraph.SmoothingMode = SmoothingMode.HighQuality
            thumbnailGraph.InterpolationMode = InterpolationMode.HighQualityBicubic

            ' Clearing to white first means transparent parts of the source come out white in the
            ' result rather than transparent.
            thumbnailGraph.Clear(Color.White)
            Dim imageRectangle As New Rectangle(0, 0, neww, newh)
            thumbnailGraph.DrawImage(e, imageRectangle)
        End Using

        ' Give back the bitmap to the calling application

        Return thumbnailBitmap

    End Function

    ''' <summary>
    ''' Both this and the Bitmap overload below build a box p wide and s high and defer to the
    ''' Size-based version.
    ''' </summary>
    Public Shared Function ResizeImage(
        ByVal e As Image,
        ByVal p As Integer,
        ByVal s As Integer) As Bitmap
        Dim Size1 As New Size(p, s)
        Return ResizeImage(e, Size1)
    End Function

    Public Shared Function ResizeImage(
        ByVal e As Bitmap,
        ByVal p As Integer,
        ByVal s As Integer) As Bitmap
        Dim Size1 As New Size(p, s)
        Return ResizeImage(e, Size1)
    End Function

    ''' <summary>
    ''' Writes the image to path e as JPEG with quality s, where the encoder's quality runs from 0
    ''' (smallest file) to 100 (best quality); s is a Long so the matching EncoderParameter
    ''' constructor is chosen.
    ''' </summary>
    Public Shared Sub SaveJpeg(
        ByVal e As String,
        ByVal p As Image,
        ByVal s As Long)
        Dim encoderParams = New EncoderParameters(1)
        Dim qualityParam As EncoderParameter = New EncoderParameter(Encoder.Quality, s)
        encoderParams.Param(0) = qualityParam
        Dim ___Codec = GetEncoderInfo(ImageFormat.Jpeg)
        p.Save(e, ___Codec, encoderParams)
    End Sub

    ''' <summary>
    ''' Writes the JPEG into the caller's stream and returns ToArray, which copies the whole stream
    ''' content, so any bytes already in e before the call are included in the result; the stream is
    ''' not disposed here.
    ''' </summary>
    Public Shared Function SaveJpeg(
        ByVal e As MemoryStream,
        ByVal p As Image,
        ByVal s As Long) As Byte()
        Dim encoderParams = New EncoderParameters(1)
        Dim qualityParam As EncoderParameter = New EncoderParameter(Encoder.Quality, s)
        encoderParams.Param(0) = qualityParam
        Dim ___Codec = GetEncoderInfo(ImageFormat.Jpeg)
        p.Save(e, ___Codec, encoderParams)
        Return e.ToArray
    End Function

    ''' <summary>
    ''' The parameter is an Object cast with CType, so anything other than an ImageFormat throws
    ''' InvalidCastException; when no installed encoder carries the format's GUID, Nothing is
    ''' returned.
    ''' </summary>
    Private Shared Function GetEncoderInfo(
        ByVal e As Object) As ImageCodecInfo
        Dim format As ImageFormat = CType(e, ImageFormat)
        For Each codec As ImageCodecInfo In ImageCodecInfo.GetImageEncoders()
            If codec.FormatID = format.Guid Then
                Return codec
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Rotates by p degrees about the image centre; in GDI+ screen coordinates, with y pointing
    ''' down, a positive angle turns clockwise.
    ''' </summary>
    Public Shared Function RotateImage(ByVal e As System.Drawing.Image,
    ByVal p As Single) As Bitmap
        Return RotateImage(e, New PointF(e.Width / 2.0F, e.Height / 2.0F), p)
    End Function

    ''' <summary>
    ''' The output has the same width and height as the input, so corners that turn outside that
    ''' frame are cut off and the uncovered areas stay transparent.
    ''' </summary>
    Public Shared Function RotateImage(ByVal e As Image,
    ByVal p As PointF, ByVal s As Single) As Bitmap

        '******************************************************************************************
        ' Purpose Given an input image, rotate it to the angle supplied
        '******************************************************************************************

        'Create a new empty bitmap to hold rotated image
        Dim rotated_image As Bitmap = New Bitmap(e.Width, e.Height)

        'Make a graphics object from the empty bitmap
        Using g As Graphics = Graphics.FromImage(rotated_image)
            g.CompositingQuality = CompositingQuality.HighQuality
            g.SmoothingMode = SmoothingMode.HighQuality
            g.InterpolationMode = InterpolationMode.HighQualityBicubic

            'Move rotation point to center of image
            g.TranslateTransform(p.X, p.Y)

            'Rotate image
            g.RotateTransform(s)
            ' After translating to p and rotating, drawing at minus half the width and height puts
            ' the image centre on p. For a 200x100 image with p at (100, 50), the image turns
            ' about its own centre. Any other p also shifts the image so that its centre lands on
            ' p.
            g.DrawImage(e, New PointF(e.Width / -2, e.Height / -2))

            'Reset rotation point
            g.ResetTransform()
        End Using

        'Return the image
        Return rotated_image
    End Function

    ''' <summary>
    ''' Unlike GetEncoderInfo, returns the first installed encoder when none matches the format, and
    ''' writes to debug output the description of each encoder checked before a match.
    ''' </summary>
    Public Shared Function GetCodecInfo(
        ByVal e As ImageFormat) As ImageCodecInfo
        Dim j As Integer
        Dim encoders As ImageCodecInfo()
        encoders = ImageCodecInfo.GetImageEncoders()
        For j = 0 To encoders.Length - 1 Step 1
            If encoders(j).FormatID = e.Guid Then
                Return encoders(j)
            End If
            Debug.WriteLine("Format: " & encoders(j).FormatDescription)
        Next
        Return ImageCodecInfo.GetImageEncoders()(0)
    End Function
End Class

''' <summary>
''' Each property carries a category, display name and description and is marked read-only, so a
''' PropertyGrid bound to an instance shows them grouped under "Image Attributes" and not editable.
''' </summary>
Public Class ImageAttributes

    Private _physicalDimension As System.Drawing.SizeF

    <System.ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Category("Image Attributes")>
    <System.ComponentModel.Description("The Physical Dimension of the Image.")>
    <System.ComponentModel.DisplayName("Physical Dimension")>
    Public Property PhysicalDimension() As System.Drawing.SizeF
        Get
            Return Nothing
        End Get
        Set(value As System.Drawing.SizeF)
        End Set
    End Property

    Private _size As System.Drawing.Size

    <System.ComponentModel.Category("Image Attributes")>
    <System.ComponentModel.Description("The Size of the Image.")>
    <System.ComponentModel.DisplayName("Size")>
    <System.ComponentModel.ReadOnly(True)>
    Public Overridable Property Size() As System.Drawing.Size
        Get
            Return Nothing
        End Get
        Set(value As System.Drawing.Size)
        End Set
    End Property

    Private _horizontalResolution As Single

    <System.ComponentModel.Category("Image Attributes")>
    <System.ComponentModel.DisplayName("Horizontal Resolution")>
    <System.ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Description("The Horizontal Resolution of the Image.")>
    Public Property HorizontalResolution() As Single
        Get
            Return 0
        End Get
        Set(value As Single)
        End Set
    End Property

    Private _verticalResolution As Single

    <System.ComponentModel.Category("Image Attributes")>
    <System.ComponentModel.ReadOnly(True)>
    <System.ComponentModel.Description("The Vertical Resolution of the Image.")>
    <System.ComponentModel.DisplayName("Vertical Resolution")>
    Public Property VerticalResolution() As Single
        Get
            Return 0
        End Get
        Set(value As Single)
        End Set
    End Property

    Private _rawFormat As System.Drawing.Imaging.ImageFormat

    <System.ComponentModel.Category("Image Attributes")>
    <System.ComponentModel.ReadOnly(True)>
    <System.ComponentModel.DisplayName("Raw Format")>
    <System.ComponentModel.Description("The Raw Format of the Image.")>
    Public Property RawFormat() As System.Drawing.Imaging.ImageFormat
        Get
            Return Nothing
        End Get
        Set(value As System.Drawing.Imaging.ImageFormat)
        End Set
    End Property

    Private _pixelFormat As System.Drawing.Imaging.PixelFormat

    <System.ComponentModel.ReadOnly(True)>
    <System.ComponentModel.DisplayName("Pixel Format")>
    <System.ComponentModel.Category("Image Attributes")>
    <System.ComponentModel.Description("The Pixel Format of the Image.")>
    Public Property PixelFormat() As System.Drawing.Imaging.PixelFormat
        Get
            Return Nothing
        End Get
        Set(value As System.Drawing.Imaging.PixelFormat)
        End Set
    End Property

    Public Overridable Sub Load(e As System.Drawing.Image)
    End Sub
End Class
End Namespace
