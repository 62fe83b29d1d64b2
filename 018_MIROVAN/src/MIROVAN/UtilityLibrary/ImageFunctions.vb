' Converts images to and from base-64 text, resizes, rotates and saves them as JPEG at a chosen
' quality, all through shared functions, and also defines a class that holds image properties. The
' path-based ImageToBase64 overloads load a file, shrink or stretch it with ResizeImage, and pick
' a format either from the caller or from the file extension through FileNameToImageFormat. Every
' ImageToBase64 overload ends in the Image-and-format overload, which does the actual encoding.
' Both SaveJpeg overloads find the JPEG codec through GetEncoderInfo before saving. Each class
' checks its license in a shared constructor, so that check runs once per type before any member
' is used.
#Region "Imports"
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.IO
Imports System.ComponentModel
Imports System.Reflection
Imports System.Security
Imports System.Runtime.CompilerServices
Imports System.Security.Permissions
Imports System.Web
#End Region


Imports System.ComponentModel.Design
Imports System.Drawing.Drawing2D

Namespace MIROVAN.UtilityLibrary
    ''' <summary>
    ''' Every member is Shared, so callers never create an instance; the license check in the shared
    ''' constructor is the only per-type state.
    ''' </summary>
    <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
    Public Class ImageFunctions

        Shared Sub New()
            ' LicenseManager.Validate throws when no license is granted, and a failing shared
            ' constructor turns every later use of the type into a TypeInitializationException.
            LicenseManager.Validate(GetType(ImageFunctions))
        End Sub

        ''' <summary>
        ''' Every other ImageToBase64 overload ends here, so the output format chosen upstream
        ''' decides the bytes that get encoded.
        ''' </summary>
        Public Shared Function ImageToBase64(ByVal ImageToConvert As Image, _
                                 ByVal formatOfImage As  _
                                System.Drawing.Imaging.ImageFormat) As String

            '**********************************************************************
            ' Purpose: Returns a base-64 encoded string
            ' Inputs:  ImageToConvert - An image to convert to string
            '          formatOfImage -  The format of the Image - .bmp, .jpeg etc
            ' Outputs: Base64 Encoded String
            '***********************************************************************

            Using ms As New MemoryStream
                ' The pixels are copied into a new Bitmap, so the caller's image is only read and
                ' stays owned by the caller.
                Using bmp As New Bitmap(ImageToConvert)
                    bmp.Save(ms, formatOfImage)
                End Using
                ' ToArray returns the whole stream regardless of its position, which here is
                ' exactly the saved image.
                Return Convert.ToBase64String(ms.ToArray())
            End Using

        End Function

        ''' <summary>
        ''' Unlike the overload that takes a format, this one derives the output format from the
        ''' file extension, so a path ending in .png yields PNG bytes.
        ''' </summary>
        Public Shared Function ImageToBase64(ByVal ImagePath As String, _
                                            ByVal width As Integer, _
                                            ByVal height As Integer) As String

            ' This default is always replaced by the lookup below and never reaches the encoder.
            Dim formatOfImage As System.Drawing.Imaging.ImageFormat = _
            System.Drawing.Imaging.ImageFormat.MemoryBmp
            Dim ImageToConvert As Image

            'Resize Image
            Using sourceImage As Image = Image.FromFile(ImagePath)
                ' The Using disposes the loaded file image as soon as the resized copy exists,
                ' which releases the lock that Image.FromFile keeps on the file.
                ImageToConvert = ImageFunctions.ResizeImage(sourceImage, width, height)
            End Using

            'set the name of the image
            ImagePath = Utility.Files.GetFileName(ImagePath)

            'get the image format from the file name
            formatOfImage = FileNameToImageFormat(ImagePath)


            ' The resized bitmap is created inside this method, so it is disposed here once
            ' encoding finishes.
            Using ImageToConvert
                Return ImageToBase64(ImageToConvert, formatOfImage)
            End Using
        End Function

        ''' <summary>
        ''' Same steps as the overload above, except that the caller's format is used and the file
        ''' extension has no effect on the output.
        ''' </summary>
        Public Shared Function ImageToBase64(ByVal ImagePath As String, _
                                      ByVal width As Integer, _
                                      ByVal height As Integer, _
                                      ByVal formatOfImage As System.Drawing.Imaging.ImageFormat) As String

            Dim ImageToConvert As Image

            'Resize Image
            Using sourceImage As Image = Image.FromFile(ImagePath)
                ImageToConvert = ImageFunctions.ResizeImage(sourceImage, width, height)
            End Using

            'set the name of the image
            ImagePath = Utility.Files.GetFileName(ImagePath)

            ' As above, the resized copy is disposed after encoding, while the file image was
            ' already released.
            Using ImageToConvert
                Return ImageToBase64(ImageToConvert, formatOfImage)
            End Using

        End Function

        ''' <summary>
        ''' Because the parameter is typed Image, the ResizeImage(Image, Integer, Integer) overload
        ''' is the one bound below.
        ''' </summary>
        Public Shared Function ImageToBase64(ByVal ImageToConvert As Image, _
                                            ByVal width As Integer, _
                                            ByVal height As Integer) As String

            Dim formatOfImage As System.Drawing.Imaging.ImageFormat = _
            System.Drawing.Imaging.ImageFormat.MemoryBmp

            ' RawFormat is read from the image passed in, before ResizeImage replaces it.
            formatOfImage = ImageToConvert.RawFormat

            'Resize Image
            ImageToConvert = ImageFunctions.ResizeImage(ImageToConvert, width, height)
            ' The caller's original image is left undisposed, because only the local variable was
            ' pointed at the resized copy.
            Return ImageToBase64(ImageToConvert, formatOfImage)

        End Function
        ''' <summary>
        ''' The caller supplies the format, so RawFormat is ignored and any encodable format may be
        ''' requested, whatever the source was.
        ''' </summary>
        Public Shared Function ImageToBase64(ByVal ImageToConvert As Image, _
                                          ByVal width As Integer, _
                                          ByVal height As Integer, _
                                          ByVal formatOfImage As System.Drawing.Imaging.ImageFormat) As String

            'Resize Image
            ImageToConvert = ImageFunctions.ResizeImage(ImageToConvert, width, height)

            Return ImageToBase64(ImageToConvert, formatOfImage)

        End Function

        ''' <summary>
        ''' A malformed string makes FromBase64String throw FormatException, and bytes that are not
        ''' an image make Image.FromStream throw ArgumentException.
        ''' </summary>
        Public Shared Function Base64ToImage(ByVal base64String As String) As System.Drawing.Image
            ' Convert base-64 string to array of bytes.
            Dim imageBytes() As Byte = Convert.FromBase64String(base64String)

            ' Create memory stream out of these bytes.
            Dim ms As New MemoryStream(imageBytes)

            ' Convert memory stream to image.
            Dim inputImg As System.Drawing.Image = Image.FromStream(ms)

            ' The MemoryStream is left open on purpose, because an image from Image.FromStream
            ' needs its stream for as long as the image lives.
            Return inputImg
        End Function

        ''' <summary>
        ''' Returns the name of the ImageFormat static property that equals the image's RawFormat,
        ''' for example "Jpeg" for a loaded JPEG file, or Nothing when none match.
        ''' </summary>
        Public Shared Function ImageFormatToString(ByVal ImageToConvert As Image) As String

            Dim item As Reflection.PropertyInfo
            Dim ImType As Type = GetType(ImageFormat)
            Dim currentFormat As ImageFormat = ImageToConvert.RawFormat

            ' Only public static properties are listed, which are the predefined formats such as
            ' Bmp, Gif, Jpeg and Png.
            For Each item In ImType.GetProperties(Reflection.BindingFlags.Public _
                Or Reflection.BindingFlags.Static)
                ' The target argument is ignored for static properties, and ImageFormat.Equals
                ' compares the format GUIDs.
                If item.GetValue(currentFormat, Nothing).Equals(currentFormat) Then
                    Return item.Name
                End If
            Next

            ' Reached for formats that are not a predefined property, such as an unrecognized
            ' RawFormat.
            Return Nothing
        End Function


        ''' <summary>
        ''' Example: "photo.JPG" gives ".JPG", which Remove(0, 1) turns into "JPG"; that lowercases
        ''' to "jpg", becomes "JPEG", and the converter returns ImageFormat.Jpeg. An empty extension
        ''' makes Remove throw ArgumentOutOfRangeException.
        ''' </summary>
        Public Shared Function FileNameToImageFormat(ByVal FileName As String) As System.Drawing.Imaging.ImageFormat

            'Get extension type from image filename
            Dim extensionName As String = Utility.Files.GetFileExtension(FileName).Remove(0, 1)
            'Convert image extension name to ImageFormat
            If (extensionName.ToLower() = "jpg") Then
                ' The converter matches property names such as Jpeg, and only this one spelling is
                ' rewritten, so other short forms reach it unchanged.
                extensionName = "JPEG"
            End If
            ' TypeDescriptor returns the ImageFormat converter, which resolves the text against
            ' ImageFormat's named formats.
            Return CType(System.ComponentModel.TypeDescriptor.GetConverter(GetType(ImageFormat)).ConvertFromString(extensionName), ImageFormat)
        End Function

        ''' <summary>
        ''' Scales both sides by the same factor, which keeps the aspect ratio. Example: 640x480 at
        ''' 0.5 gives 320x240. A factor that rounds a side to 0 makes the Bitmap constructor throw
        ''' ArgumentException.
        ''' </summary>
        Public Shared Function ResizeImage(ByVal ImageToResize As Image, ByVal resizeFactor As Single) As Bitmap

            ' Integer times Single gives a Single, and CInt later rounds half to even, so 3 x 0.5
            ' = 1.5 becomes 2 while 5 x 0.5 = 2.5 also becomes 2.
            Dim newWidth As Single = CSng(ImageToResize.Width * resizeFactor)
            Dim newHeight As Single = CSng(ImageToResize.Height * resizeFactor)

            'Create Bitmap object
            Dim newImage As Bitmap = New Bitmap(CInt(newWidth), CInt(newHeight))

            'Create graphics object
            Dim g As Graphics = Graphics.FromImage(newImage)

            'Clear graphics object with White
            Using whiteBrush As New SolidBrush(Color.White)
                ' A new Bitmap starts fully transparent, so filling it first makes transparent
                ' areas of the source come out white.
                g.FillRectangle(whiteBrush, 0, 0, (CInt(newWidth)), (CInt(newHeight)))
            End Using

            'Resize image
            g.DrawImage(ImageToResize, New Rectangle(0, 0, (CInt(newWidth)), (CInt(newHeight))))

            ' The Graphics is released before returning, while the Bitmap belongs to the caller.
            g.Dispose()

            Return newImage

        End Function

        ''' <summary>
        ''' Forwards the Size's width and height unchanged, so the image is stretched to exactly
        ''' that size with no aspect correction.
        ''' </summary>
        Public Shared Function ResizeImage(ByVal ImageToResize As Image, _
                                           ByVal sizeOfResize As System.Drawing.Size) _
                                    As Bitmap

            Dim newWidth As Integer = sizeOfResize.Width
            Dim newHeight As Integer = sizeOfResize.Height

            Return ResizeImage(ImageToResize, newWidth, newHeight)

        End Function

        ''' <summary>
        ''' Draws the whole source into the target rectangle, stretching it to exactly width x
        ''' height; for example, 800x600 at 300x300 is squeezed horizontally.
        ''' </summary>
        Public Shared Function ResizeImage(ByVal ImageToResize As Image, ByVal width As Integer, ByVal height As Integer) As Bitmap

            'Create Bitmap object
            Dim newImage As Bitmap = New Bitmap(width, height)

            'Create graphics object
            Dim g As Graphics = Graphics.FromImage(newImage)

            'Clear graphics object with White
            Using whiteBrush As New SolidBrush(Color.White)
                ' Same white background as the factor overload, so transparency is flattened onto
                ' white.
                g.FillRectangle(whiteBrush, 0, 0, width, height)
            End Using

            'Resize image
            g.DrawImage(ImageToResize, New Rectangle(0, 0, width, height))

            g.Dispose()

            Return newImage

        End Function

        ''' <summary>
        ''' Same body as the Image overload; it is bound only when the argument's compile-time type
        ''' is Bitmap.
        ''' </summary>
        Public Shared Function ResizeImage(ByVal ImageToResize As Bitmap, ByVal width As Integer, ByVal height As Integer) As Bitmap

            'Create Bitmap object
            Dim newImage As Bitmap = New Bitmap(width, height)

            'Create graphics object
            Dim g As Graphics = Graphics.FromImage(newImage)

            'Clear graphics object with White
            Using whiteBrush As New SolidBrush(Color.White)
                g.FillRectangle(whiteBrush, 0, 0, width, height)
            End Using

            'Resize image
            g.DrawImage(ImageToResize, New Rectangle(0, 0, width, height))

            g.Dispose()

            Return newImage

        End Function

        ''' <summary>
        ''' Writes the image to a file as JPEG, using the quality level in the only encoder
        ''' parameter.
        ''' </summary>
        Public Shared Sub SaveJpeg(ByVal path As String, _
                                  ByVal ImageToEdit As Image, _
                                  ByVal quality As Long)

            'Passing a path and a Image object saves the image in JPEG format
            'Update quality from 1 up to 100

            Dim encoderParameter() As EncoderParameter
            Dim myEncoder As System.Drawing.Imaging.Encoder
            Dim myEncoderParameters As EncoderParameters
            Dim jgpEncoder As ImageCodecInfo


            'Encode a JPEG with the users image
            '***********************************************************
            ' Get an ImageCodecInfo object representing the JPEG codec.
            jgpEncoder = GetEncoderInfo(ImageFormat.Jpeg)

            ' EncoderParameters is sized for one entry, and only slot 0 is filled below.
            myEncoderParameters = New EncoderParameters(1)

            ' setup the encoder using the quality level
            myEncoder = System.Drawing.Imaging.Encoder.Quality
            encoderParameter = New EncoderParameter(2) {}
            ' Passing a Long selects the EncoderParameter constructor that stores one long value,
            ' the type used by the JPEG quality setting.
            encoderParameter(0) = New EncoderParameter(myEncoder, CLng(quality))
            myEncoderParameters.Param(0) = encoderParameter(0)

            ' Encode image to Jpeg
            ImageToEdit.Save(path, jgpEncoder, myEncoderParameters)


        End Sub

        ''' <summary>
        ''' The image is written at the stream's current position, and ToArray then returns the
        ''' whole stream, so bytes already in it come back in front of the JPEG.
        ''' </summary>
        Public Shared Function SaveJpeg(ByVal image As System.IO.MemoryStream, _
                           ByVal ImageToEdit As Image, _
                                  ByVal quality As Long) As Byte()


            Dim encoderParameter() As EncoderParameter
            Dim myEncoder As System.Drawing.Imaging.Encoder
            Dim myEncoderParameters As EncoderParameters
            Dim jgpEncoder As ImageCodecInfo

            'Encode a JPEG with the users image
            '***********************************************************
            ' Get an ImageCodecInfo object representing the JPEG codec.
            jgpEncoder = GetEncoderInfo(ImageFormat.Jpeg)

            myEncoderParameters = New EncoderParameters(1)

            ' setup the encoder using the quality level
            myEncoder = System.Drawing.Imaging.Encoder.Quality
            encoderParameter = New EncoderParameter(2) {}
            encoderParameter(0) = New EncoderParameter(myEncoder, CLng(quality))
            myEncoderParameters.Param(0) = encoderParameter(0)

            ' Encode image to Jpeg
            ImageToEdit.Save(image, jgpEncoder, myEncoderParameters)

            'Cast Memory Stream As Byte Array
            Return image.ToArray

        End Function

        ''' <summary>
        ''' A linear search through the installed encoders, matched by format GUID; an argument that
        ''' is not an ImageFormat throws InvalidCastException at the CType.
        ''' </summary>
        Private Shared Function GetEncoderInfo(ByVal format As Object) As ImageCodecInfo
            Dim j As Integer
            Dim encoders As ImageCodecInfo()

            encoders = ImageCodecInfo.GetImageEncoders()

            For j = 0 To encoders.Length() - 1
                If encoders(j).FormatID = CType(format, ImageFormat).Guid Then
                    Return encoders(j)

                End If
            Next j

            ' Reached when no installed encoder handles the format, and callers then pass Nothing
            ' as the codec.
            Return Nothing
        End Function

        ''' <summary>
        ''' The output keeps the source's width and height, so after rotation the corners are cut
        ''' off and uncovered areas stay transparent. The origin is moved to the center, rotated by
        ''' RotationAngle degrees (clockwise on screen), and the image is drawn offset by half its
        ''' size so its center lands on the origin. Odd sizes round half to even, so a width of 101
        ''' gives an offset of -50.
        ''' </summary>
        Public Shared Function RotateImage(ByVal ImageToRotate As Image, _
                                            ByVal RotationAngle As Single _
                                            ) As Bitmap

            'Create a new empty bitmap to hold rotated image
            Dim rotatedImage As New Bitmap(ImageToRotate.Width, ImageToRotate.Height)
            'Make a graphics object from the empty bitmap
            Dim g As Graphics = Graphics.FromImage(rotatedImage)
            'Move rotation point to the middle of image
            g.TranslateTransform(ImageToRotate.Width / 2, _
                                 ImageToRotate.Height / 2)
            'Do the rotation
            g.RotateTransform(RotationAngle)

            'Draw image into graphics object
            g.DrawImage(ImageToRotate, _
                        New Point(-ImageToRotate.Width / 2, _
                                  -ImageToRotate.Height / 2))

            'End Rotation Point
            g.TranslateTransform(-ImageToRotate.Width / 2, _
                                 -ImageToRotate.Height / 2)

            'End graphics object
            g.Dispose()

            ' The Graphics was disposed above, and the caller owns the returned bitmap.
            Return rotatedImage

        End Function
        ''' <summary>
        ''' Same steps, but the pivot is RotationPoint: drawing at (-X, -Y) after moving to (X, Y)
        ''' keeps that point of the source fixed. The draw offset rounds X and Y to whole pixels,
        ''' half to even, so a pivot at 10.5 draws at -10.
        ''' </summary>
        Public Shared Function RotateImage(ByVal ImageToRotate As Image, _
                                            ByVal RotationPoint As PointF, _
                                            ByVal RotationAngle As Single _
                                            ) As Bitmap

            'Create a new empty bitmap to hold rotated image
            Dim rotatedImage As New Bitmap(ImageToRotate.Width, ImageToRotate.Height)
            'Make a graphics object from the empty bitmap
            Dim g As Graphics = Graphics.FromImage(rotatedImage)
            'Move to the rotation point
            g.TranslateTransform(RotationPoint.X, RotationPoint.Y)
            'Do the rotation
            g.RotateTransform(RotationAngle)
            'Draw image into graphics object
            g.DrawImage(ImageToRotate, _
                        New Point(-CType(RotationPoint.X, Integer), _
                                  -CType(RotationPoint.Y, Integer)))
            'End Rotation Point
            g.TranslateTransform(-1 * RotationPoint.X, -1 * RotationPoint.Y)
            'End graphics object
            g.Dispose()

            Return rotatedImage

        End Function

        ''' <summary>
        ''' Public counterpart of GetEncoderInfo: it takes an ImageFormat directly and returns the
        ''' encoder whose FormatID equals format.Guid, or Nothing when none exists.
        ''' </summary>
        Public Shared Function GetCodecInfo(ByVal format As ImageFormat) As ImageCodecInfo

            Dim updateCodecInfos As Imaging.ImageCodecInfo() = ImageCodecInfo.GetImageEncoders()
            Dim myIndex As Integer = 0
            While myIndex < updateCodecInfos.Length
                If updateCodecInfos(myIndex).FormatID = format.Guid Then
                    Return updateCodecInfos(myIndex)
                End If
                myIndex += 1
            End While
            Return Nothing
        End Function

    End Class

    '################################################################################ New Class for Image Size

    <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
    Public Class ImageAttributes
        ''' <summary>
        ''' Inside this namespace the name ImageAttributes binds to this class, not to the imported
        ''' System.Drawing.Imaging type of the same name.
        ''' </summary>
        Private m_physicalDimension As SizeF
        Private m_Size As Size
        Private m_horizontalResolution As Single
        Private m_verticalResolution As Single
        Private m_rawFormat As ImageFormat
        Private m_pixelFormat As PixelFormat

        Shared Sub New()
            ' Like ImageFunctions, the license is validated once before the type is first used.
            LicenseManager.Validate(GetType(ImageAttributes))
        End Sub

        ''' <summary>
        ''' ReadOnlyAttribute only tells property grids not to allow editing; the setter stays
        ''' public to code.
        ''' </summary>
        <CategoryAttribute("Image Attributes"), _
           DescriptionAttribute("The Physical Dimension of the Image."), _
           DisplayName("Physical Dimension"), _
           ReadOnlyAttribute(True)> _
        Public Property PhysicalDimension() As SizeF
            Get
                Return m_physicalDimension
            End Get
            Set(ByVal value As SizeF)
                m_physicalDimension = value
            End Set
        End Property

        <CategoryAttribute("Image Attributes"), _
           DescriptionAttribute("The Size of the Image."), _
           DisplayName("Size"), _
           ReadOnlyAttribute(True)> _
        Public Overridable Property Size() As Size
            Get
                Return m_Size
            End Get
            Set(ByVal value As Size)
                m_Size = value
            End Set
        End Property

        <CategoryAttribute("Image Attributes"), _
          DescriptionAttribute("The Horizontal Resolution of the Image."), _
          DisplayName("Horizontal Resolution"), _
            ReadOnlyAttribute(True)> _
        Public Property HorizontalResolution() As Single
            Get
                Return m_horizontalResolution
            End Get
            Set(ByVal value As Single)
                m_horizontalResolution = value
            End Set
        End Property

        <CategoryAttribute("Image Attributes"), _
          DescriptionAttribute("The Vertical Resolution of the Image."), _
          DisplayName("Vertical Resolution"), _
            ReadOnlyAttribute(True)> _
        Public Property VerticalResolution() As Single
            Get
                Return m_verticalResolution
            End Get
            Set(ByVal value As Single)
                m_verticalResolution = value
            End Set
        End Property

        ''' <summary>
        ''' RawFormat is a reference type, so it stays Nothing until it is set, whereas the
        ''' value-type properties start at zero or empty.
        ''' </summary>
        <categoryAttribute("Image Attributes"), _
            DisplayName("Raw Format"), _
            DescriptionAttribute("The Raw Format of the Image."), _
            [ReadOnly](True)> _
        Public Property RawFormat() As ImageFormat
            Get
                Return m_rawFormat
            End Get
            Set(ByVal value As ImageFormat)
                m_rawFormat = value
            End Set
        End Property


        <categoryAttribute("Image Attributes"), _
            DisplayName("Pixel Format"), _
            DescriptionAttribute("The Pixel Format of the Image."), _
            [ReadOnly](True)> _
        Public Property PixelFormat() As PixelFormat
            Get
                Return m_pixelFormat
            End Get
            Set(ByVal value As PixelFormat)
                m_pixelFormat = value
            End Set
        End Property


        Public Overridable Sub Load(ByVal img As Image)

        End Sub

    End Class
End Namespace
'################################################################################
