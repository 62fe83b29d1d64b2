' Image helpers and ListView sorting support for the controls. ImageFunctions converts images to
' and from Base64, resizes, rotates and encodes JPEG. Its Base64 overloads all pass through
' ResizeImage before encoding, and the file-name overloads load the image and release it around
' that call. ImageAttributes and its editable subclass copy an image's properties so a property
' grid can show them. ListViewSorter picks one of three comparers on each call, and all three rely
' on NumberCaseInsensitiveComparer, which orders text as numbers when both sides parse as numbers
' and alphabetically otherwise; ListViewColumnSorter is a text-only column sorter.
Imports System.IO
Imports System.Drawing.Drawing2D

Namespace EnhControls
#Region "OLD - Condtional Image Control - Image Attributes"

#Region " ### Image Functions - Conditional Image Control - Image Attributes ### "
Public Class ImageFunctions
    ''' <summary>
    ''' Encodes the image as it is, in the given format; the bytes are taken from the whole
    ''' MemoryStream, so the string holds the complete encoded file, headers included.
    ''' </summary>
    Public Shared Function ImageToBase64(ByVal source As Drawing.Image, ByVal format As Drawing.Imaging.ImageFormat) As String
        Using stream As New IO.MemoryStream()
            source.Save(stream, format)
            Dim bytes As Byte() = stream.ToArray()
            Return Convert.ToBase64String(bytes)
        End Using
    End Function

    ''' <summary>
    ''' Loads the file, resizes it and encodes it in the file's own format; the Using block disposes
    ''' the loaded image only after the string is built, so the file is not held open afterwards.
    ''' </summary>
    Public Shared Function ImageToBase64(ByVal fileName As String, ByVal width As Integer, ByVal height As Integer) As String
        Using loaded As Drawing.Image = Drawing.Image.FromFile(fileName)
            Return ImageToBase64(loaded, width, height, loaded.RawFormat)
        End Using
    End Function

    Public Shared Function ImageToBase64(ByVal fileName As String, ByVal width As Integer, ByVal height As Integer, ByVal format As Drawing.Imaging.ImageFormat) As String
        Using loaded As Drawing.Image = Drawing.Image.FromFile(fileName)
            Return ImageToBase64(loaded, width, height, format)
        End Using
    End Function

    Public Shared Function ImageToBase64(ByVal source As Drawing.Image, ByVal width As Integer, ByVal height As Integer) As String
        Dim format As Drawing.Imaging.ImageFormat = source.RawFormat
        Return ImageToBase64(source, width, height, format)
    End Function

    ''' <summary>
    ''' Resizes to exactly width by height, with no aspect ratio kept, then encodes. The resized
    ''' bitmap is owned here and disposed after encoding, while source stays usable because the
    ''' Image overload of ResizeImage works on a copy.
    ''' </summary>
    Public Shared Function ImageToBase64(ByVal source As Drawing.Image, ByVal width As Integer, ByVal height As Integer, ByVal format As Drawing.Imaging.ImageFormat) As String
        Using resized As Drawing.Bitmap = ResizeImage(source, width, height)
            Return ImageToBase64(resized, format)
        End Using
    End Function

    ''' <summary>
    ''' Reverses ImageToBase64 by decoding the string and building an image over the bytes without
    ''' validating the image data; text that is not valid Base64 throws in Convert.FromBase64String.
    ''' </summary>
    Public Shared Function Base64ToImage(ByVal base64 As String) As Drawing.Image
        Dim bytes As Byte() = System.Convert.FromBase64String(base64)

        ' The stream stays open, because the image reads from it for as long as the image lives.
        Dim stream As New IO.MemoryStream(bytes, False)
        Return Drawing.Image.FromStream(stream, True, False)
    End Function

    ''' <summary>
    ''' Finds the public static ImageFormat property whose Guid matches the image's RawFormat and
    ''' returns its name, e.g. "Png" for a loaded PNG; returns an empty string when no property
    ''' matches.
    ''' </summary>
    Public Shared Function ImageFormatToString(ByVal source As Drawing.Image) As String
        Dim formatProperties As Reflection.PropertyInfo() = GetType(Drawing.Imaging.ImageFormat).GetProperties(Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public)

        For Each formatProperty As Reflection.PropertyInfo In formatProperties
            ' TryCast yields Nothing for any static property whose value is not an ImageFormat, so
            ' only format values are compared.
            Dim format As Drawing.Imaging.ImageFormat = TryCast(formatProperty.GetValue(Nothing, Nothing), Drawing.Imaging.ImageFormat)
            If format IsNot Nothing AndAlso format.Guid = source.RawFormat.Guid Then Return formatProperty.Name
        Next

        Return ""
    End Function

    Public Shared Function FileNameToImageFormat(ByVal fileName As String) As Drawing.Imaging.ImageFormat
        ' Keeps only the extension, drops the dot and lowercases it, e.g. "C:\pics\Photo.JPG"
        ' gives "jpg", which is then passed to ToImageFormat.
        Return FileIO.FileSystem.GetFileInfo(fileName).Extension.Replace(".", "").ToLower.ToImageFormat
    End Function

    ''' <summary>
    ''' Scales both dimensions by the same factor, rounding with CInt, e.g. 200x100 at 0.5 becomes
    ''' 100x50 and at 1.5 becomes 300x150; the resolution is scaled by the same factor.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal source As Drawing.Image, ByVal scale As Single) As Drawing.Bitmap
        Dim scaled As Drawing.Bitmap = New Drawing.Bitmap(source, CInt(source.Width * scale), CInt(source.Height * scale))
        ' The 1x1 bitmap exists only to supply the default resolution that the result's DPI is
        ' based on, in place of the source's own DPI.
        Dim reference As Drawing.Bitmap = New Drawing.Bitmap(1, 1)

        'Set Image Resolution
        Dim result As Drawing.Bitmap
        With scaled
            ' The result keeps the pixel format of the scaled copy, and its DPI is the default DPI
            ' times scale, so a scale of 0.5 halves the reported resolution as well as the pixel
            ' size.
            result = New Drawing.Bitmap(CInt(source.Width * scale), CInt(source.Height * scale), .PixelFormat)
            result.SetResolution(reference.HorizontalResolution * scale, reference.VerticalResolution * scale)
        End With

        'Get the Image Graphics
        Dim graphics As Drawing.Graphics = Drawing.Graphics.FromImage(result)

        'Set Graphics Parameters
        graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality

        'Draw the new image
        graphics.DrawImage(scaled, New Drawing.Rectangle(0, 0, CInt(source.Width * scale), CInt(source.Height * scale)), 0, 0, CInt(source.Width * scale), CInt(source.Height * scale), Drawing.GraphicsUnit.Pixel)

        'Dispose of temporary or unmanaged resources
        graphics.Dispose()
        scaled.Dispose()
        reference.Dispose()

        'Return the resized image
        Return result
    End Function

    Public Shared Function ResizeImage(ByVal source As Drawing.Image, ByVal newSize As Drawing.Size) As Drawing.Bitmap
        Return ResizeImage(source, newSize.Width, newSize.Height)
    End Function

    Public Shared Function ResizeImage(ByVal source As Drawing.Image, ByVal width As Integer, ByVal height As Integer) As Drawing.Bitmap
        ' Makes a copy at the target size and hands it to the Bitmap overload, which disposes the
        ' bitmap it receives; passing the copy keeps the caller's image alive.
        Return ResizeImage(New Drawing.Bitmap(source, width, height), width, height)
    End Function

    ''' <summary>
    ''' Redraws the bitmap at width by height with bicubic interpolation, keeping its pixel format
    ''' and DPI. The bitmap passed in is disposed before the method returns, so callers must not use
    ''' it afterwards and should pass a copy if they still need the original.
    ''' </summary>
    Public Shared Function ResizeImage(ByVal source As Drawing.Bitmap, ByVal width As Integer, ByVal height As Integer) As Drawing.Bitmap
        'Set Image Resolution
        Dim result As Drawing.Bitmap = New Drawing.Bitmap(width, height, source.PixelFormat)
        result.SetResolution(source.HorizontalResolution, source.VerticalResolution)

        'Get Image Graphics
        Dim graphics As Drawing.Graphics = Drawing.Graphics.FromImage(result)

        'Set Drawing Parameters
        graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality

        'Draw the new image
        graphics.DrawImage(source, New Drawing.Rectangle(0, 0, width, height), 0, 0, source.Width, source.Height, Drawing.GraphicsUnit.Pixel)

        'Dispose of temporary or unmanaged resources
        graphics.Dispose()
        source.Dispose()

        'Return the resized image
        Return result
    End Function

    ''' <summary>
    ''' Encodes to JPEG in memory, then writes the bytes to fileName, replacing any existing file.
    ''' </summary>
    Public Shared Sub SaveJpeg(ByVal fileName As String, ByVal source As Drawing.Image, ByVal quality As Long)
        IO.File.WriteAllBytes(fileName, SaveJpeg(New IO.MemoryStream(), source, quality))
    End Sub

    ''' <summary>
    ''' Quality is a Long because the JPEG quality encoder parameter takes a 64-bit value, normally
    ''' 0 to 100. The stream is closed once its bytes are copied out, so a stream passed in cannot
    ''' be reused; the returned array does not depend on it.
    ''' </summary>
    Public Shared Function SaveJpeg(ByVal stream As IO.MemoryStream, ByVal source As Drawing.Image, ByVal quality As Long) As Byte()
        Dim qualityEncoder As System.Drawing.Imaging.Encoder = System.Drawing.Imaging.Encoder.Quality
        Dim parameters As Drawing.Imaging.EncoderParameters = New Drawing.Imaging.EncoderParameters(1)
        parameters.Param(0) = New Drawing.Imaging.EncoderParameter(qualityEncoder, quality)
        ' GetEncoderInfo returns Nothing when no installed encoder lists a JPG extension.
        source.Save(stream, GetEncoderInfo("JPG"), parameters)
        Dim bytes As Byte() = stream.ToArray()
        stream.Close()

        Return bytes
    End Function

#Region " JPEG Save functions "
    ''' <summary>
    ''' Returns the first installed encoder whose FilenameExtension list contains the text, e.g.
    ''' "JPG" matches a list like "*.JPG;*.JPEG;*.JPE;*.JFIF". The match is a case-sensitive
    ''' substring search, and the result is Nothing when no encoder matches.
    ''' </summary>
    Private Shared Function GetEncoderInfo(ByVal extension As Object) As System.Drawing.Imaging.ImageCodecInfo
        Dim codecs As System.Drawing.Imaging.ImageCodecInfo() = System.Drawing.Imaging.ImageCodecInfo.GetImageEncoders()
        Dim i As Integer = 0

        While i < codecs.Length
            If codecs(i).FilenameExtension.IndexOf(CStr(extension)) > -1 Then Return codecs(i)
            i += 1
        End While

        Return Nothing
    End Function

    Public Shared Function RotateImage(ByVal source As Drawing.Image, ByVal angle As Single) As Drawing.Bitmap
        ' Rotates about the image centre; the division is floating-point, so a 101-pixel-wide
        ' image pivots at 50.5.
        Return RotateImage(source, New Drawing.PointF(CSng(source.Width / 2), CSng(source.Height / 2)), angle)
    End Function

    ''' <summary>
    ''' Rotates by angle degrees about center onto a canvas the same size as the source. Corners
    ''' that turn outside the canvas are cut off, and areas the image no longer covers stay
    ''' transparent.
    ''' </summary>
    Public Shared Function RotateImage(ByVal source As Drawing.Image, ByVal center As Drawing.PointF, ByVal angle As Single) As Drawing.Bitmap
        Dim result As Drawing.Bitmap = New Drawing.Bitmap(source.Width, source.Height)
        Dim graphics As Drawing.Graphics = Drawing.Graphics.FromImage(result)
        ' Each transform call is prepended, so points are first shifted by minus center, then
        ' rotated, then shifted back, which makes center the pivot.
        graphics.TranslateTransform(center.X, center.Y)
        graphics.RotateTransform(angle)
        graphics.TranslateTransform(-center.X, -center.Y)
        graphics.DrawImage(source, New Drawing.Point(0, 0))
        graphics.Dispose()
        Return result
    End Function
#End Region

    ''' <summary>
    ''' Searches the decoders, not the encoders, for one whose FormatID equals the format's Guid,
    ''' and returns Nothing if none is installed.
    ''' </summary>
    Public Shared Function GetCodecInfo(ByVal format As Drawing.Imaging.ImageFormat) As Drawing.Imaging.ImageCodecInfo
        For Each codec As System.Drawing.Imaging.ImageCodecInfo In System.Drawing.Imaging.ImageCodecInfo.GetImageDecoders()
            If codec.FormatID = format.Guid Then Return codec
        Next

        Return Nothing
    End Function

End Class
#End Region

#Region " ### Image Attributes's Classes - Conditional Image Control - Image Attributes ### "
''' <summary>
''' Holds a snapshot of an image's properties for a PropertyGrid; the attributes supply the grid's
''' display name, description and category, and mark all six properties read-only.
''' </summary>
Public Class ImageAttributes
    Sub New()
    End Sub

    <ComponentModel.ReadOnly(True)> <ComponentModel.DisplayName("Physical Dimension")> <ComponentModel.Description("The Physical Dimension of the Image.")> <ComponentModel.Category("Image Attributes")> Public Property PhysicalDimension() As Drawing.SizeF
    <ComponentModel.ReadOnly(True)> <ComponentModel.DisplayName("Size")> <ComponentModel.Description("The Size of the Image.")> <ComponentModel.Category("Image Attributes")> Public Overridable Property Size() As Drawing.Size
    <ComponentModel.ReadOnly(True)> <ComponentModel.DisplayName("Horizontal Resolution")> <ComponentModel.Description("The Horizontal Resolution of the Image.")> <ComponentModel.Category("Image Attributes")> Public Property HorizontalResolution() As Single
    <ComponentModel.ReadOnly(True)> <ComponentModel.DisplayName("Vertical Resolution")> <ComponentModel.Description("The Vertical Resolution of the Image.")> <ComponentModel.Category("Image Attributes")> Public Property VerticalResolution() As Single
    <ComponentModel.ReadOnly(True)> <ComponentModel.DisplayName("Raw Format")> <ComponentModel.Description("The Raw Format of the Image.")> <ComponentModel.Category("Image Attributes")> Public Property RawFormat() As Drawing.Imaging.ImageFormat
    <ComponentModel.ReadOnly(True)> <ComponentModel.DisplayName("Pixel Format")> <ComponentModel.Description("The Pixel Format of the Image.")> <ComponentModel.Category("Image Attributes")> Public Property PixelFormat() As Drawing.Imaging.PixelFormat

    ''' <summary>
    ''' Copies the values as they are at the time of the call; later changes to the image do not
    ''' show up here.
    ''' </summary>
    Public Overridable Sub Load(ByVal source As Drawing.Image)
        Me.PhysicalDimension = source.PhysicalDimension
        Me.Size = source.Size
        Me.HorizontalResolution = source.HorizontalResolution
        Me.VerticalResolution = source.VerticalResolution
        Me.RawFormat = source.RawFormat
        Me.PixelFormat = source.PixelFormat
    End Sub

End Class
''' <summary>
''' Makes Size editable in the grid through the ReadOnly(False) override, which the base Size allows
''' by being Overridable, and adds a RotateFlip choice.
''' </summary>
Public Class ImageAttributesRF
    Inherits ImageAttributes
    Private sizeValue As Drawing.Size

    Sub New()
    End Sub

    <ComponentModel.ReadOnly(False)> <ComponentModel.DisplayName("Size")> <ComponentModel.Description("The Size of the Image.")> <ComponentModel.Category("Image Attributes")> Public Overrides Property Size() As Drawing.Size
        Get
            Return sizeValue
        End Get
        Set(ByVal value As Drawing.Size)
            sizeValue = value
        End Set
    End Property
    ''' <summary>
    ''' RotateFlip has no ReadOnly attribute, so the grid lets it be edited; it starts at the enum's
    ''' zero value, RotateNoneFlipNone.
    ''' </summary>
    <ComponentModel.DisplayName("Rotate Flip")> <ComponentModel.Description("The Rotate Flip Type of the Image.")> <ComponentModel.Category("Image Attributes")> Public Property RotateFlip() As Drawing.RotateFlipType

    Public Overrides Sub Load(ByVal source As Drawing.Image)
        MyBase.Load(source)
        ' Sets Size from Width and Height, the same values the base Load has already stored
        ' through the overridden setter.
        Me.Size = New System.Drawing.Size(source.Width, source.Height)
    End Sub
End Class

#End Region

#Region " User Defiend Type - Conditional Image Control - File Name - UITypeEditor "
''' <summary>
''' Property-grid editor that opens a file-name dialog for the value; returning True from
''' GetPaintValueSupported makes the grid reserve a small preview box beside the value.
''' </summary>
Public Class ImageValueEditor
    Inherits Windows.Forms.Design.FileNameEditor

    Public Overrides Function GetPaintValueSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return True
    End Function

    Public Overrides Sub PaintValue(ByVal e As System.Drawing.Design.PaintValueEventArgs)
    End Sub
End Class

#End Region

#Region " LAnguage - Conditional Image Control - Languages - Appearance "
Public Class InterfaceLanguage
    ''' <summary>
    ''' Values run from 0 to 5 in declaration order, so USEnglish is the value 0 that an unset field
    ''' holds.
    ''' </summary>
    Public Enum ControlLanguage As Integer
        USEnglish   '<-- Default
        UKEnglish
        French
        German
        Italian
        Spanish
    End Enum

End Class

#End Region

#Region " Sort ListView Items "

''' <summary>
''' IComparer for ListView sorting. Compare picks one comparer by Modifier and then applies the
''' direction. Text mode compares SubItems(SortColumn), while image and checkbox modes break ties on
''' the item's own Text whatever SortColumn is.
''' </summary>
Public Class ListViewSorter
    Implements IComparer

    Public Enum SortModifiers
        SortByText
        SortByImage
        SortByCheckbox
    End Enum

    Private Col As Integer
    Private SortDirection As SortOrder
    Private ncc As NumberCaseInsensitiveComparer
    Private itc As ImageTextComparer
    Private CTC As CheckboxTextComparer
    Private Modifier As SortModifiers 'Modifier for sorting the rows

    Public Sub New()
        Col = 0
        SortDirection = SortOrder.Ascending
        Initialize()
    End Sub

    Public Sub New(ByVal Order As SortOrder)
        Me.Col = 0
        Me.SortDirection = Order
        Initialize()
    End Sub

    Public Sub New(ByVal Column As Integer, ByVal Order As SortOrder)
        Me.Col = Column
        Me.SortDirection = Order
        Initialize()
    End Sub

    ''' <summary>
    ''' Creates the three comparers and resets the modifier to text sorting, so calling it after
    ''' setting _SortModifier undoes that setting.
    ''' </summary>
    Public Sub Initialize()
        ncc = New NumberCaseInsensitiveComparer
        itc = New ImageTextComparer
        CTC = New CheckboxTextComparer
        Modifier = SortModifiers.SortByText
    End Sub

    Public Property _SortModifier() As SortModifiers
        Get
            Return Modifier
        End Get
        Set(ByVal value As SortModifiers)
            Modifier = value
        End Set
    End Property

    ''' <summary>
    ''' Index into SubItems used by text sorting; it must be lower than every compared item's
    ''' SubItems count, or Compare throws.
    ''' </summary>
    Public Property SortColumn() As Integer
        Set(ByVal Value As Integer)
            Col = Value
        End Set
        Get
            Return Col
        End Get
    End Property

    Public Property Order() As SortOrder
        Set(ByVal Value As SortOrder)
            SortDirection = Value
        End Set
        Get
            Return SortDirection
        End Get
    End Property

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim C As Integer

        If Modifier = SortModifiers.SortByImage Then
            'Perform image / image then text sort
            C = itc.Compare(x, y)
        ElseIf Modifier = SortModifiers.SortByCheckbox Then
            'Perform checkbox / checkbox then text sort
            C = CTC.Compare(x, y)
        Else
            'Perform text sort
            C = ncc.Compare(DirectCast(x, ListViewItem).SubItems(Col).Text, DirectCast(y, ListViewItem).SubItems(Col).Text)
        End If

        ' The direction is applied after the comparison by negating the result; SortOrder.None
        ' returns 0 and so treats every pair as equal.
        If SortDirection = SortOrder.Ascending Then
            Return C
        ElseIf SortDirection = SortOrder.Descending Then
            Return (-C)
        Else
            Return 0
        End If
    End Function

End Class

''' <summary>
''' Orders ListView items by ImageIndex, and by item Text when the indexes are equal.
''' </summary>
Public Class ImageTextComparer
    Implements IComparer

    Private ncc As NumberCaseInsensitiveComparer

    Public Sub New()
        ncc = New NumberCaseInsensitiveComparer()
    End Sub

    Public Function Compare(ByVal Ci As Object, ByVal Cj As Object) _
      As Integer Implements System.Collections.IComparer.Compare
        Dim iImageItemX As Integer = CType(Ci, ListViewItem).ImageIndex
        Dim iImageItemY As Integer = CType(Cj, ListViewItem).ImageIndex
        Dim TextItemX As String = CType(Ci, ListViewItem).Text
        Dim TextItemY As String = CType(Cj, ListViewItem).Text
        Dim Result As Integer

        If iImageItemX.Equals(iImageItemY) Then
            Result = ncc.Compare(TextItemX, TextItemY)
        Else
            ' The indexes reach the number comparer as Integers, which Trim turns into text that
            ' is then parsed back. For example, 3 against 10 gives -1, and an item with no image
            ' (-1) sorts before index 0.
            Result = ncc.Compare(iImageItemX, iImageItemY)
        End If

        Return Result
    End Function

End Class

''' <summary>
''' Orders items by check state, and by Text when both items have the same state.
''' </summary>
Public Class CheckboxTextComparer
    Implements IComparer

    Private ncc As NumberCaseInsensitiveComparer

    Public Sub New()
        ncc = New NumberCaseInsensitiveComparer()
    End Sub

    Public Function Compare(ByVal Ci As Object, ByVal Cj As Object) _
      As Integer Implements System.Collections.IComparer.Compare
        Dim CheckboxX As Boolean = CType(Ci, ListViewItem).Checked
        Dim CheckboxY As Boolean = CType(Cj, ListViewItem).Checked
        Dim TextItemX As String = CType(Ci, ListViewItem).Text
        Dim TextItemY As String = CType(Cj, ListViewItem).Text
        Dim Result As Integer

        If CheckboxX.Equals(CheckboxY) Then
            Result = ncc.Compare(TextItemX, TextItemY)
        Else
            ' Trim turns the Booleans into "True" and "False", which are not numbers, so the base
            ' comparer gets the original Boolean values and orders False before True. Unchecked
            ' items therefore come first in ascending order.
            Result = ncc.Compare(CheckboxX, CheckboxY)
        End If

        Return Result
    End Function

End Class

''' <summary>
''' Compares numerically when both trimmed texts pass IsSmallNumber, and otherwise with the
''' case-insensitive comparer of the current culture. Compare uses Shadows, not Overrides, so it
''' runs only when called through a variable of this type; through an IComparer or
''' CaseInsensitiveComparer reference the plain text comparison is used.
''' </summary>
Public Class NumberCaseInsensitiveComparer
    Inherits CaseInsensitiveComparer

    Public Sub New()
        MyBase.New()
    End Sub

    Public Shadows Function Compare(ByVal Ci As Object, ByVal Cj As Object) As Integer
        Dim iRetVal As Integer
        ' Trim accepts any object and converts it to text, which is how Integers and Booleans from
        ' the other comparers get here; a Nothing argument becomes an empty string and fails the
        ' number test.
        Dim str1 As String = Trim(Ci)
        Dim str2 As String = Trim(Cj)

        If IsSmallNumber(str1) And IsSmallNumber(str2) Then
            ' CSng converts the raw trimmed text in the current culture, not the cleaned text that
            ' IsSmallNumber built, and only the sign of the difference is returned, e.g. "2.5"
            ' against "10" gives -7.5 and so -1.
            Dim sng As Single = CSng(str1) - CSng(str2)

            If sng > 0.0 Then
                iRetVal = 1
            ElseIf sng < 0.0 Then
                iRetVal = -1
            Else
                iRetVal = 0
            End If
        Else
            'string comparer
            iRetVal = MyBase.Compare(Ci, Cj)
        End If

        Return iRetVal
    End Function

    Private Function InvalidCharacters() As String
        Return "[`~!@#$%^&*()_+|-=\\{}]:"";'<>?,/" & Chr(0) & Chr(9) & Chr(10) & Chr(11) & Chr(12) & Chr(13)
    End Function

    ''' <summary>
    ''' Decides whether the text is a plain number small enough for Single by rebuilding it as clean
    ''' text and parsing that. In an en-US culture, " -1,234.50" skips the blank, keeps the sign,
    ''' drops the comma, turns the dot into the decimal separator and parses " -1234.50", which is
    ''' in range, so the result is True. "1.2.3" fails at the second separator, and "12kg" fails at
    ''' "k".
    ''' </summary>
    Private Function IsSmallNumber(ByVal s As String) As Boolean
        'Is the string a number and can it be parsed?
        'This method can handle leading blanks, thousands separators,
        'leading + or - signs and will not accept strings that are too big
        'for Single. Adjust value to handle values too large for Single or
        'your other numeric types.

        Const vbBlank = " "c, vbComma = ","c
        Const vbNumPlus = "+"c, vbNumMinus = "-"c
        'Handle leadings spaces.
        Dim n As Integer = s.Length, i As Integer = 0
        While i < n AndAlso s.Chars(i) = vbBlank : i += 1 : End While
        If i = n Then Return False 'no "actual" characters present

        'Handle possible sign (may not work correctly for other cultures):
        Dim ni As Globalization.NumberFormatInfo = Globalization.NumberFormatInfo.CurrentInfo
        Const SPACE As String = " "
        Dim numDecimalSeparators As Integer = 0, sb As New System.Text.StringBuilder(n)
        ' The leading space does not disturb parsing and keeps sb non-empty, so a lone sign (" -")
        ' reaches TryParse and fails there.
        sb.Append(SPACE)
        If s.Chars(i) = vbNumPlus OrElse s.Chars(i) = vbNumMinus Then
            sb.Append(s.Chars(i))
            i += 1
        End If
        'Handle remaining characters: accept "0".."9", up to 1, 000, 000 separators,
        'but only a single decimal separator and none may follow a decimal separator.
        While i < n
            Dim c As Char = s.Chars(i)
            If Char.IsDigit(c) Then
                sb.Append(c)
            ElseIf c = vbComma Then
                ' Commas are dropped as group separators, but a comma after a decimal separator
                ' rejects the text, e.g. "1.5,0" gives False.
                If numDecimalSeparators > 0 Then Return False
            ElseIf ni.CurrencySymbol.IndexOf(c) > -1 Then
                'currency symbols are ignored
            ElseIf ni.CurrencyDecimalSeparator.IndexOf(c) > -1 Then
                ' Only the currency decimal separator is recognised, and it is written out as the
                ' number decimal separator so that TryParse in the same culture reads it.
                numDecimalSeparators += 1
                If numDecimalSeparators > 1 Then Return False
                sb.Append(ni.NumberDecimalSeparator)
            Else
                Return False
            End If
            i += 1
        End While

        Dim lowValue As Single, hiValue As Single
        ' The bounds are parsed in the invariant culture so the dot always reads as a decimal
        ' point; as Singles they round to about plus and minus 1E18.
        hiValue = Single.Parse("999999999999999999.9999999999999999999999999999999999", Globalization.CultureInfo.InvariantCulture)
        lowValue = Single.Parse("-999999999999999999.9999999999999999999999999999999999", Globalization.CultureInfo.InvariantCulture)

        If sb.Length > 0 Then
            Dim tmpResult As Single
            ' TryParse uses the current culture, matching the separator appended above; a value
            ' outside the bounds gives False even though it parsed.
            If Single.TryParse(sb.ToString, tmpResult) Then
                Return ((tmpResult >= lowValue) AndAlso (tmpResult <= hiValue))
            End If
        End If

        Return False
    End Function

End Class

#End Region

#Region " Sort - Attributes 2 - Appearance Yellow "
''' <summary>
''' Compares one column's text case-insensitively in the current culture, with no numeric handling,
''' so "10" sorts before "9".
''' </summary>
Public Class ListViewColumnSorter
    Implements IComparer
    Private ColumnToSort As Integer
    Private OrderOfSort As SortOrder

    Public Sub New(ByVal iColumn As Integer, ByVal iOrder As SortOrder)
        ColumnToSort = iColumn
        OrderOfSort = iOrder
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim compareResult As Integer
        ' A new comparer on each call uses whatever culture is current at the time of sorting.
        Dim ObjectCompare As New CaseInsensitiveComparer()
        Dim listviewX As ListViewItem = CType(x, ListViewItem)
        Dim listviewY As ListViewItem = CType(y, ListViewItem)

        compareResult = ObjectCompare.Compare(listviewX.SubItems(ColumnToSort).Text, listviewY.SubItems(ColumnToSort).Text)

        If OrderOfSort = SortOrder.Ascending Then
            Return compareResult
        ElseIf OrderOfSort = SortOrder.Descending Then
            Return (-compareResult)
        Else
            Return 0
        End If
    End Function
End Class
#End Region

#End Region

End Namespace
