Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.IO

Imports ThoughtWorks.QRCode.Codec

Namespace DataReportEngine

''' <summary>
''' Report item that encodes Value as a QR code. The Editor attribute attaches ReportQRCodeEditor
''' wherever this type appears in a property grid.
''' </summary>
<Serializable(), _
XmlType(TypeName:="ReportQRCode"), _
XmlRoot("ReportQRCode"), _
Editor(GetType(ReportQRCodeEditor), GetType(System.Drawing.Design.UITypeEditor))> _
Public Class ReportQRCode

    Inherits ReportValueBase

#Region "Report QR Code Properties"

    ''' <summary>
    ''' The backing fields are private, so XML serialization stores them only through the public
    ''' ErrorCorrect and EncodeMode properties.
    ''' </summary>
    Private Error_Correction As QRCodeEncoder.ERROR_CORRECTION

    Private Encode_Mode As QRCodeEncoder.ENCODE_MODE

    ''' <summary>
    ''' Starts at 0. The type converter supplies the selectable versions but does not restrict what
    ''' is assigned.
    ''' </summary>
    Private _Version As Integer

    Private _Color As ReportColour

    ''' <summary>
    ''' The Report QR Code Size.
    ''' </summary>
    <Category("Report QR Code"), _
    Description("The Report QR Code Size."), _
    DisplayName("Size")> _
    Public Property Size() As ReportItemSize

    ''' <summary>
    ''' The QR Code Scale.
    ''' </summary>
    <Description("The QR Code Scale."), _
    Browsable(True), _
    Category("Report QR Code"), _
    DisplayName("Scale")> _
    Public Property Scale() As Integer

    ''' <summary>
    ''' The QR Code Error Correct.
    ''' </summary>
    <Category("Report QR Code"), _
    Description("The QR Code Error Correct."), _
    DisplayName("Error Correct"), _
    Browsable(True)> _
    Public Property ErrorCorrect() As QRCodeEncoder.ERROR_CORRECTION
        Get
            Return Me.Error_Correction
        End Get
        Set(ByVal value As QRCodeEncoder.ERROR_CORRECTION)
            Me.Error_Correction = value
        End Set
    End Property

    ''' <summary>
    ''' The QR Code Encode Mode.
    ''' </summary>
    ''' <remarks>The QR Code Encode Mode.</remarks>
    <Category("Report QR Code"), _
    Description("The QR Code Encode Mode."), _
    DisplayName("Encode Mode"), _
    Browsable(True)> _
    Public Property EncodeMode() As QRCodeEncoder.ENCODE_MODE
        Get
            Return Me.Encode_Mode
        End Get
        Set(ByVal value As QRCodeEncoder.ENCODE_MODE)
            Me.Encode_Mode = value
        End Set
    End Property

    ''' <summary>
    ''' The QR Code Version.
    ''' </summary>
    <Category("Report QR Code"), _
    Description("The QR Code Version."), _
    DisplayName("Version"), _
    Browsable(True), _
    TypeConverter(GetType(MIROVAN.DrawingLibrary.QRCodeVersionList))> _
    Public Property Version() As Integer
        Get
            Return Me._Version
        End Get
        Set(ByVal value As Integer)
            Me._Version = value
        End Set
    End Property

    ''' <summary>
    ''' The QR Code Color.
    ''' </summary>
    ''' <value>ReportColour</value>
    ''' <returns>ReportColour</returns>
    ''' <remarks>The QR Code Color.</remarks>
    <Description("The QR Code Color."), _
    DisplayName("Color"), _
    Category("Report QR Code"), _
    Browsable(True)> _
    Public Property Color() As ReportColour
        Get
            Return Me._Color
        End Get
        Set(ByVal value As ReportColour)
            Me._Color = value
        End Set
    End Property

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Create a new Report QR Code.
    ''' </summary>
    ''' <remarks>New Report QR Code.</remarks>
    Public Sub New()

        ' Call MyBase New ...
        MyBase.New()

        ' Size ... 
        Me.Size = New ReportItemSize

    End Sub

    ''' <summary>
    ''' Create a new Named Report QR Code.
    ''' </summary>
    ''' <param name="n">The QR Code Name.</param>
    ''' <remarks>New Named Report QR Code.</remarks>
    Public Sub New(ByVal n As String, ByVal v As String)

        ' Call MyBase New ...
        MyBase.New()

        ' Name ...
        Me.Name = n

        ' Value ... 
        Me.Value = v

        ' Size ... 
        Me.Size = New ReportItemSize

    End Sub

#End Region

#Region "Initialization Methods"

    ''' <summary>
    ''' Initialize from Value and Color.
    ''' </summary>
    ''' <remarks>Initialize.</remarks>
    Public Sub Initialize()

    End Sub

#End Region

#Region "To Methods"

    ''' <summary>
    ''' Get a QR Code Image.
    ''' </summary>
    ''' <returns>PNG Image.</returns>
    ''' <remarks>Returns a PNG Image.</remarks>
    Public Function GetImage() As System.Drawing.Image

        ' The text from ToString goes to the encoder with ErrorCorrect and Version, and with Color
        ' and Scale where they are set (else the encoder's black and scale of 3). EncodeMode is not
        ' passed: its unset value (ALPHA_NUMERIC) would drop the UTF-8 text encoding.
        Dim _QRCode As MIROVAN.DrawingLibrary.QRCode = New MIROVAN.DrawingLibrary.QRCode

        _QRCode.Value = Me.ToString
        _QRCode.ErrorCorrect = Me.ErrorCorrect
        _QRCode.Version = Me.Version
        If Me.Scale > 0 Then _QRCode.Scale = Me.Scale
        If Me.Color IsNot Nothing AndAlso Not Me.Color.ForeColor.IsEmpty Then _QRCode.PenColor = Me.Color.ForeColor

        ' The folder is checked before encoding. A missing folder raises a plain Exception that
        ' includes the path, and no image is produced.
        If (IO.Directory.Exists(Me.Report.GetPath) = False) Then

            Throw New Exception("Report QR Code Image Path Does Not Exist: " & Me.Report.GetPath)

        End If

        Return _QRCode.GetImage

    End Function

    ''' <summary>
    ''' Get a QR Code Image.
    ''' </summary>
    ''' <param name="cr">The System.Drawing.Color.</param>
    ''' <returns>PNG Image.</returns>
    ''' <remarks>The QR Code in the Specified Color.</remarks>
    Public Function GetImage(ByVal cr As String) As System.Drawing.Image

        Dim _QRCode As MIROVAN.DrawingLibrary.QRCode = New MIROVAN.DrawingLibrary.QRCode

        _QRCode.Value = Me.ToString
        _QRCode.ErrorCorrect = Me.ErrorCorrect
        _QRCode.Version = Me.Version
        If Me.Scale > 0 Then _QRCode.Scale = Me.Scale

        If (IO.Directory.Exists(Me.Report.GetPath) = False) Then

            Throw New Exception("Report QR Code Image Path Does Not Exist: " & Me.Report.GetPath)

        End If

        ' The colour string is read as an HTML colour (#RRGGBB or a colour name) and drawn as the
        ' code's foreground.
        _QRCode.PenColor = System.Drawing.ColorTranslator.FromHtml(cr)
        Return _QRCode.GetImage

    End Function

    ''' <summary>
    ''' Unlike GetImage, this does not check the report's folder. It returns the base64 text from
    ''' the encoder built from Value and the code's settings, as GetImage builds it.
    ''' </summary>
    Public Overridable Function GetBase64() As String

        ' HTML Encode the Report QR Code ... needs to be done on HTML ... 
        Dim g As MIROVAN.DrawingLibrary.QRCode = New MIROVAN.DrawingLibrary.QRCode

        g.Value = Me.ToString
        g.ErrorCorrect = Me.ErrorCorrect
        g.Version = Me.Version
        If Me.Scale > 0 Then g.Scale = Me.Scale
        If Me.Color IsNot Nothing AndAlso Not Me.Color.ForeColor.IsEmpty Then g.PenColor = Me.Color.ForeColor

        ' The code as a PNG image in base64; an empty value gives no image and an empty string.
        Using image As System.Drawing.Image = g.GetImage
            If image Is Nothing Then Return String.Empty
            Using ms As New IO.MemoryStream
                image.Save(ms, System.Drawing.Imaging.ImageFormat.Png)
                Return Convert.ToBase64String(ms.ToArray())
            End Using
        End Using

    End Function

    ''' <summary>
    ''' Cast To A String.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks>Cast To A String.</remarks>
    Public Overrides Function ToString() As String

        ' Return Expression ... 
        Return Me.Value

    End Function

#End Region

End Class
End Namespace
