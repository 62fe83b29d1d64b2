' Shared GDI+ helpers look up encoders, rotate and resize bitmaps, save JPEGs at a chosen quality,
' map file extensions and image formats, and convert images to and from Base64 text. The Base64
' overloads chain together: the path overloads load a file and hand it to the image overloads,
' which shrink the image through ResizeImage when it exceeds a bounding box and then encode it
' through the two-argument overload. JPEG saving gets its encoder from GetCodecInfo. Two property
' classes copy an image's metadata into fields for display in a property grid; the derived one
' makes the size editable and adds a rotate/flip setting.
Imports System.Drawing
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.IO
Imports System.ComponentModel

Namespace DataReportEngine

    Public Class ImageFunctions

        ''' <summary>
        ''' The argument is late bound, so it must expose a RawFormat property, as an Image does.
        ''' Any exception, such as a missing member, is swallowed, and the function then returns
        ''' Nothing just as when no encoder matches.
        ''' </summary>
        Private Shared Function FindEncoder(ByVal format As Object) As ImageCodecInfo
            Try
                Dim j As Integer
                Dim encoders As ImageCodecInfo()
                encoders = ImageCodecInfo.GetImageEncoders
                For j = 0 To encoders.Length - 1
                    If encoders(j).FormatID = format.RawFormat.Guid Then
                        Return encoders(j)
                    End If
                Next
            Catch ex As Exception

            End Try
            Return Nothing
        End Function

        ''' <summary>
        ''' Matches an installed encoder by comparing its FormatID with the format's Guid. Returns
        ''' Nothing when the system has no encoder for that format, so callers receive a null codec.
        ''' </summary>
        Public Shared Function GetCodecInfo(format As ImageFormat) As ImageCodecInfo

            ' Get available graphics encoders/decoders on the system
            Dim encoders() As ImageCodecInfo
            encoders = ImageCodecInfo.GetImageEncoders
            ' Loop through to find the Format that matches
            For Each encoder As ImageCodecInfo In encoders

                If encoder.FormatID = format.Guid Then
                    Return encoder
                End If

            Next encoder

            Return Nothing
        End Function

        Public Shared Function RotateImage(imageIn As Image, angle As Single) As Bitmap
            ' Rotates about the image centre, for example (50, 30) for a 100x60 image.
            Return RotateImage(imageIn, New PointF(CSng(imageIn.Width) / 2.0!, CSng(imageIn.Height) / 2.0!), angle)
        End Function

        ''' <summary>
        ''' Rotates about ptOffset and returns a new bitmap the same size as the source, so corners
        ''' that rotate outside are cut off. The source must actually be a Bitmap, because the CType
        ''' cast fails for other Image types. A null image makes the function return Nothing.
        ''' </summary>
        Public Shared Function RotateImage(imageIn As Image, ptOffset As PointF, angle As Single) As Bitmap
            Dim newbmp As Bitmap = Nothing
            Dim newGr As Graphics
            Dim mat As Drawing2D.Matrix
            Dim dx As Single
            Dim dy As Single
            Dim bmp As Bitmap = CType(imageIn, Bitmap)
            If bmp IsNot Nothing Then

                newbmp = New Bitmap(bmp.Width, bmp.Height)
                newGr = Graphics.FromImage(newbmp)
                ' The Transform getter returns a copy, which is why the edited matrix is assigned
                ' back before drawing.
                mat = newGr.Transform
                dx = -ptOffset.X
                dy = -ptOffset.Y
                ' The three appended steps keep ptOffset fixed. With ptOffset (50, 30), the point
                ' first moves to (100, 60), which is exactly the RotateAt centre and so stays put,
                ' and the final translate brings it back to (50, 30).
                mat.Translate(-dx, -dy, Drawing2D.MatrixOrder.Append)
                mat.RotateAt(angle, New PointF(2.0! * ptOffset.X, 2.0! * ptOffset.Y), Drawing2D.MatrixOrder.Append)
                mat.Translate(dx, dy, Drawing2D.MatrixOrder.Append)
                newGr.Transform = mat
                newGr.DrawImage(bmp, 0, 0)
                ' Disposing the matrix here is fine because it has already been copied into the
                ' Graphics.
                mat.Dispose()
                newGr.Dispose()
            End If
            Return newbmp
        End Function

        ''' <summary>
        ''' Writes the image to a file as JPEG. qualitylevel is passed as the JPEG encoder's Quality
        ''' parameter, whose usual range is 0 to 100.
        ''' </summary>
        Public Shared Sub SaveJpeg(path As String, pic As Image, qualitylevel As Long)
            Dim jgpEncoder As ImageCodecInfo
            Dim myEncoder As Imaging.Encoder = Imaging.Encoder.Quality
            Dim myEncoderParameters As New EncoderParameters(1)
            Dim myEncoderParameter As EncoderParameter

            jgpEncoder = GetCodecInfo(ImageFormat.Jpeg)

            ' Save jpeg
            myEncoderParameter = New EncoderParameter(myEncoder, qualitylevel)
            myEncoderParameters.Param(0) = myEncoderParameter
            pic.Save(path, jgpEncoder, myEncoderParameters)
        End Sub

        ''' <summary>
        ''' Writes the JPEG into the caller's stream at its current position and returns
        ''' stream.ToArray. ToArray copies the whole stream, so any bytes already in it are included
        ''' in the result. The caller still owns and must dispose the stream.
        ''' </summary>
        Public Shared Function SaveJpeg(stream As MemoryStream, pic As Image, qualitylevel As Long) As Byte()
            Dim result() As Byte
            Dim jgpEncoder As ImageCodecInfo
            Dim myEncoder As Imaging.Encoder = Imaging.Encoder.Quality
            Dim myEncoderParameters As New EncoderParameters(1)
            Dim myEncoderParameter As EncoderParameter

            jgpEncoder = GetCodecInfo(ImageFormat.Jpeg)

            ' Save jpeg
            myEncoderParameter = New EncoderParameter(myEncoder, qualitylevel)
            myEncoderParameters.Param(0) = myEncoderParameter
            pic.Save(stream, jgpEncoder, myEncoderParameters)
            result = stream.ToArray
            Return result
        End Function

        Public Shared Function ResizeImage(image As Image, size As Size) As Bitmap
            Return ResizeImage(image, size.Width, size.Height)
        End Function

        ''' <summary>
        ''' Scales both sides by one factor, for example 200x100 at 0.5 gives 100x50. CInt rounds
        ''' halves to even, and a factor that yields zero width or height makes the Bitmap
        ''' constructor throw.
        ''' </summary>
        Public Shared Function ResizeImage(image As Image, Scale As Single) As Bitmap
            Return ResizeImage(image, CInt(CSng(image.Width) * Scale), CInt(CSng(image.Height) * Scale))
        End Function

        ''' <summary>
        ''' Stretches the image to exactly width by height without keeping its aspect ratio.
        ''' MakeTransparent is called first so the new canvas counts as transparent wherever the
        ''' drawn image does not cover it.
        ''' </summary>
        Public Shared Function ResizeImage(image As Bitmap, width As Integer, height As Integer) As Bitmap
            Dim result As Bitmap
            result = New Bitmap(width, height)
            result.MakeTransparent()
            Dim g As Graphics = Graphics.FromImage(result)
            g.DrawImage(image, 0, 0, result.Width, result.Height)
            g.Dispose()

            g = Nothing
            Return result
        End Function

        ''' <summary>
        ''' The Size and Scale overloads pass an Image-typed argument, so they arrive here and are
        ''' routed to the Bitmap overload at runtime. The ElseIf is true for any non-null Image,
        ''' such as a metafile, so Nothing is returned only for a null image.
        ''' </summary>
        Public Shared Function ResizeImage(image As Image, width As Integer, height As Integer) As Bitmap
            If TypeOf image Is Bitmap = True Then
                Return ResizeImage(CType(image, Bitmap), width, height)
            ElseIf TypeOf image Is Image Then
                Dim result As Bitmap

                result = New Bitmap(width, height)
                result.MakeTransparent()
                Dim g As Graphics = Graphics.FromImage(result)
                g.DrawImage(image, 0, 0, result.Width, result.Height)
                g.Dispose()

                g = Nothing
                Return result
            End If
            Return Nothing
        End Function

        ''' <summary>
        ''' The extension is compared case-insensitively, so "photo.JPG" maps to Jpeg. Unknown or
        ''' missing extensions fall back to Bmp.
        ''' </summary>
        Public Shared Function FileNameToImageFormat(name As String) As ImageFormat
            Dim Ext As String = IO.Path.GetExtension(name).ToLower
            If Ext.Equals(".bmp") Then
                Return ImageFormat.Bmp
            ElseIf Ext.Equals(".tiff") OrElse Ext.Equals(".tif") Then
                Return ImageFormat.Tiff
            ElseIf Ext.Equals(".jpeg") OrElse Ext.Equals(".jpg") Then
                Return ImageFormat.Jpeg
            ElseIf Ext.Equals(".gif") Then
                Return ImageFormat.Gif
            ElseIf Ext.Equals(".png") Then
                Return ImageFormat.Png
            Else
                Return ImageFormat.Bmp
            End If
        End Function

        ''' <summary>
        ''' Returns the fixed labels "Bmp", "tiff", "Jpeg", "Gif" or "Png", with "tiff" in lower
        ''' case. Any other raw format, including the in-memory format of a bitmap created in code,
        ''' is reported as "Bmp". A null image gives an empty string.
        ''' </summary>
        Public Shared Function ImageFormatToString(im As Image) As String
            If im Is Nothing = False Then

                If im.RawFormat.Guid = ImageFormat.Bmp.Guid Then
                    Return "Bmp"
                ElseIf im.RawFormat.Guid = ImageFormat.Tiff.Guid Then
                    Return "tiff"
                ElseIf im.RawFormat.Guid = ImageFormat.Jpeg.Guid Then
                    Return "Jpeg"
                ElseIf im.RawFormat.Guid = ImageFormat.Gif.Guid Then
                    Return "Gif"
                ElseIf im.RawFormat.Guid = ImageFormat.Png.Guid Then
                    Return "Png"
                Else
                    Return "Bmp"
                End If

            End If
            Return ""
        End Function

        ''' <summary>
        ''' Encodes the whole image in format p and returns the Base64 text of the bytes. The source
        ''' image is left as it was.
        ''' </summary>
        Public Shared Function ImageToBase64(e As Image, p As Imaging.ImageFormat) As String
            Dim ms As MemoryStream = New MemoryStream()
            Dim result As String
            e.Save(ms, p)
            result = Convert.ToBase64String(ms.ToArray())
            ms.Close()
            ms = Nothing
            Return result
        End Function

        ''' <summary>
        ''' Invalid Base64 input makes FromBase64String throw a FormatException.
        ''' </summary>
        Public Shared Function Base64ToImage(e As String) As Image
            Dim byteBuffer As Byte()
            Dim memoryStream As IO.MemoryStream
            Dim imageTmp As Image
            byteBuffer = System.Convert.FromBase64String(e)
            memoryStream = New System.IO.MemoryStream(byteBuffer)
            memoryStream.Position = 0
            imageTmp = System.Drawing.Bitmap.FromStream(memoryStream)
            ' The stream stays open: the image reads from it for its lifetime.
            byteBuffer = Nothing
            ' Setting these locals to Nothing does not close the stream. The returned image keeps
            ' the only reference to it.
            memoryStream = Nothing
            Return imageTmp

        End Function

        ''' <summary>
        ''' The Using block disposes the loaded image once it has been encoded, which releases the
        ''' lock that Image.FromFile keeps on the file.
        ''' </summary>
        Public Shared Function ImageToBase64(e As String, p As Integer, s As Integer) As String
            Using img As Image = Image.FromFile(e)
                Return ImageToBase64(img, p, s)
            End Using
        End Function

        Public Shared Function ImageToBase64(e As String, p As Integer, s As Integer, x As ImageFormat) As String
            Using img As Image = Image.FromFile(e)
                Return ImageToBase64(img, p, s, x)
            End Using
        End Function

        ''' <summary>
        ''' p is the maximum width and s the maximum height, and the result is always PNG. Images
        ''' are only ever shrunk, never enlarged, and keep their aspect ratio.
        ''' </summary>
        Public Shared Function ImageToBase64(e As Image, p As Integer, s As Integer) As String
            Dim scalefactor As Single
            Dim width As Single
            Dim height As Single
            Dim im As Image
            Dim b64 As String
            If e.Width > p OrElse e.Height > s Then
                ' The smaller ratio makes both sides fit. For 800x400 within 200x200, the ratios
                ' are 0.25 and 0.5, so the result is 200x100. A zero limit gives a factor of 0 and
                ' a zero-size bitmap, which throws.
                scalefactor = Math.Min(CSng(p) / CSng(e.Width), CSng(s) / CSng(e.Height))
                width = e.Width * scalefactor
                height = e.Height * scalefactor
                im = ResizeImage(e, CInt(width), CInt(height))
                b64 = ImageToBase64(im, ImageFormat.Png)
                ' Only the temporary resized copy is disposed; the caller's image stays alive.
                im.Dispose()
                im = Nothing
                Return b64
            Else
                Return ImageToBase64(e, ImageFormat.Png)
            End If
        End Function

        ''' <summary>
        ''' This works the same way as the PNG overload, except that the image is encoded in the
        ''' given format x.
        ''' </summary>
        Public Shared Function ImageToBase64(e As Image, p As Integer, s As Integer, x As ImageFormat) As String
            Dim scalefactor As Single
            Dim width As Single
            Dim height As Single
            Dim im As Image
            Dim b64 As String
            If e.Width > p OrElse e.Height > s Then
                scalefactor = Math.Min(CSng(p) / CSng(e.Width), CSng(s) / CSng(e.Height))
                width = e.Width * scalefactor
                height = e.Height * scalefactor
                im = ResizeImage(e, CInt(width), CInt(height))
                b64 = ImageToBase64(im, x)
                im.Dispose()
                im = Nothing
                Return b64
            Else
                Return ImageToBase64(e, x)
            End If
        End Function

    End Class

    ''' <summary>
    ''' Within this namespace, this class takes precedence over the imported
    ''' System.Drawing.Imaging.ImageAttributes. It holds a copy of an image's metadata and no
    ''' reference to the image itself. The ReadOnly attributes affect only designers such as a
    ''' property grid, so code can still use the setters.
    ''' </summary>
    Public Class ImageAttributes

#Region "Privates"
        Private _phyDimension As SizeF
        Private _size As Size
        Private _hRes As Single
        Private _vRes As Single
        Private _rawFormat As ImageFormat
        Private _pixFormat As PixelFormat
#End Region

#Region "Public Properties"

        <DisplayName("Physical Dimension")>
        <Category("Image Attributes")>
        <Description("The Physical Dimension of the Image.")>
        <ReadOnlyAttribute(True)>
        Public Property PhysicalDimension As SizeF
            Get
                Return Me._phyDimension
            End Get
            Set(value As SizeF)
                Me._phyDimension = value
            End Set
        End Property

        <DisplayName("Size")>
        <Category("Image Attributes")>
        <Description("The Size of the Image.")>
        <ReadOnlyAttribute(True)>
        Public Overridable Property Size As Size
            Get
                Return Me._size
            End Get
            Set(value As Size)
                Me._size = value
            End Set
        End Property

        <DisplayName("Horizontal Resolution")>
        <Category("Image Attributes")>
        <Description("The Horizontal Resolution of the Image.")>
        <ReadOnlyAttribute(True)>
        Public Property HorizontalResolution As Single
            Get
                Return Me._hRes
            End Get
            Set(value As Single)
                Me._hRes = value
            End Set
        End Property

        <DisplayName("Vertical Resolution")>
        <Category("Image Attributes")>
        <Description("The Vertical Resolution of the Image.")>
        <ReadOnlyAttribute(True)>
        Public Property VerticalResolution As Single
            Get
                Return Me._vRes
            End Get
            Set(value As Single)
                Me._vRes = value
            End Set
        End Property

        <DisplayName("Raw Format")>
        <Category("Image Attributes")>
        <Description("The Raw Format of the Image.")>
        <ReadOnlyAttribute(True)>
        Public Property RawFormat As ImageFormat
            Get
                Return Me._rawFormat
            End Get
            Set(value As ImageFormat)
                Me._rawFormat = value
            End Set
        End Property

        <DisplayName("Pixel Format")>
        <Category("Image Attributes")>
        <Description("The Pixel Format of the Image.")>
        <ReadOnlyAttribute(True)>
        Public Property PixelFormat As PixelFormat
            Get
                Return Me._pixFormat
            End Get
            Set(value As PixelFormat)
                Me._pixFormat = value
            End Set
        End Property
#End Region

#Region "Public Functions"

        ''' <summary>
        ''' Copies each value straight into its backing field. Later changes to the image are not
        ''' reflected until Load is called again.
        ''' </summary>
        Public Overridable Sub Load(e As Image)
            Me._hRes = e.HorizontalResolution
            Me._vRes = e.VerticalResolution
            Me._size = e.Size
            Me._rawFormat = e.RawFormat
            Me._phyDimension = e.PhysicalDimension
            Me._pixFormat = e.PixelFormat
        End Sub

#End Region

    End Class

    ''' <summary>
    ''' Replaces the base size with its own field, marked editable, so a grid user can enter a new
    ''' size without touching the original value stored in the base field. It also adds a
    ''' rotate/flip choice.
    ''' </summary>
    Public Class ImageAttributesRF
        Inherits ImageAttributes

#Region "Privates"
        ''' <summary>
        ''' Because Size is overridden, the Size property read through either type returns this
        ''' field, while the base class's own size field becomes reachable only from inside that
        ''' class.
        ''' </summary>
        Private _size__ As Size
        Private _flipType As RotateFlipType
#End Region

#Region "Public Properties"

        <DisplayName("Size")>
        <Category("Image Attributes")>
        <Description("The Size of the Image.")>
        <ReadOnlyAttribute(False)>
        Public Overrides Property Size As Size
            Get
                Return Me._size__
            End Get
            Set(value As Size)
                Me._size__ = value
            End Set
        End Property

        ''' <summary>
        ''' Load never sets this value, so it stays at RotateNoneFlipNone until assigned.
        ''' </summary>
        <DisplayName("Rotate Flip")>
        <Category("Image Attributes")>
        <Description("The Rotate Flip Type of the Image.")>
        Public Property RotateFlip As RotateFlipType
            Set(value As RotateFlipType)
                Me._flipType = value
            End Set
            Get
                Return Me._flipType
            End Get
        End Property

#End Region

#Region "Public Functions"

        ''' <summary>
        ''' MyBase.Load writes the base size field directly, so this class has to copy the size into
        ''' its own field as well. Otherwise its Size would read as empty.
        ''' </summary>
        Public Overrides Sub Load(e As Image)
            MyBase.Load(e)
            Me._size__ = e.Size
        End Sub

#End Region

    End Class

End Namespace
