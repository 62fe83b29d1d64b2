Imports System
Imports System.Xml.Serialization
Imports System.Xml.XPath
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.ComponentModel.Design

Namespace DataReportEngine
''' <summary>
''' The barcode custom control generates a bar code image.
''' </summary>
<Serializable()> _
<XmlType(TypeName:="ReportBarCode")> _
<XmlRoot("ReportBarCode")> _
<Editor(GetType(ReportBarCodeEditor), GetType(UITypeEditor))> _
Public Class ReportBarCode
Inherits ReportValueBase

    ''' <summary>
    ''' The DefaultValue attribute on Symbology does not assign this field. It only tells designers
    ''' and serializers which value counts as the default.
    ''' </summary>
    Private mSymbology As Zen.Barcode.BarcodeSymbology
    ''' <summary>
    ''' These are backing fields for the barcode properties. None of those properties is virtual, so
    ''' a call through a base-class reference does not reach them.
    ''' </summary>
    Private mBarScale As Integer
    Private mMaxBarHeight As Integer
    Private mShowText As Boolean
    Private mTextColor As ReportForeColour
    ''' <summary>
    ''' The Size property is Shadows, so it hides every inherited member named Size, whatever its
    ''' signature. Its description gives the size in pixels.
    ''' </summary>
    Private mSize As ReportDrawing.Size
    Private mTextFont As ReportFont


    ''' <summary>
    ''' The custom Report Bar Code Constructor.
    ''' </summary>
    Public Sub New()
        ' XmlSerializer needs this parameterless constructor. SetDBNullValues runs before the
        ' serializer assigns any property.
        SetDBNullValues(Me)
    End Sub


    ''' <summary>
    ''' The Size of the Report Bar Code.
    ''' </summary>
    <DisplayName("Size")> _
    <Category("Report Barcode")> _
    <Browsable(True)> _
    <Description("The Barcode Size in Pixels.")> _
    Public Shadows Property Size As ReportDrawing.Size
        Get
        End Get
        Set(ByVal value As ReportDrawing.Size)
        End Set
    End Property

    ''' <summary>
    ''' The Bar Code Symbology.
    ''' </summary>
    <Category("Report Barcode")> _
    <DefaultValue(4)> _
    <Description("The Barcode Symbology.")> _
    <TypeConverter(GetType(EnumConverter))> _
    Public Overloads Property Symbology As Zen.Barcode.BarcodeSymbology
        Get
            Return mSymbology
        End Get
        Set(ByVal value As Zen.Barcode.BarcodeSymbology)
            mSymbology = value
        End Set
    End Property

    ''' <summary>
    ''' Bar Scale.
    ''' </summary>
    <DisplayName("Barcode Scale")> _
    <Description("The Barcode Scale.")> _
    <Category("Report Barcode")> _
    Public Overloads Property BarScale() As Integer
        Get
            Return mBarScale
        End Get
        Set(ByVal Value As Integer)
            mBarScale = Value
        End Set
    End Property

    ''' <summary>
    ''' The maximum height of the rendered Barcode bars.
    ''' </summary>
    <Description("The maximum height of the rendered Barcode bars.")> _
    <Category("Report Barcode")> _
    <DisplayName("Max Bar Height")> _
    Public Overloads Property MaxBarHeight As Integer
        Get
            Return mMaxBarHeight
        End Get
        Set(ByVal value As Integer)
            mMaxBarHeight = value
        End Set
    End Property

    ''' <summary>
    ''' Show Text.
    ''' </summary>
    <Description("The option to Show Text on the Barcode.")> _
    <Category("Report Barcode")> _
    <DisplayName("Show Text")> _
    Public Overloads Property ShowText As Boolean
        Get
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' The Barcode Text Font.
    ''' </summary>
    <DisplayName("Text Font")> _
    <Category("Report Barcode")> _
    <Browsable(True)> _
    <Description("The Barcode Text Font.")> _
    Public Overloads Property TextFont As ReportFont
        Get
        End Get
        Set(ByVal value As ReportFont)
        End Set
    End Property

    ''' <summary>
    ''' The Barcode Text Colour.
    ''' </summary>
    <Description("The Barcode Text Colour.")> _
    <Category("Report Barcode")> _
    <Browsable(True)> _
    <DisplayName("Text Colour")> _
    Public Overloads Property TextColor As ReportForeColour
        Get
        End Get
        Set(ByVal value As ReportForeColour)
        End Set
    End Property

    ''' <summary>
    ''' Generates the Image for the Report Bar Code.
    ''' </summary>
    Public Function GetImage() As Image
        Dim draw As Zen.Barcode.BarcodeDraw = Zen.Barcode.BarcodeDrawFactory.GetSymbology(mSymbology)
        Dim metrics As Zen.Barcode.BarcodeMetrics = draw.GetDefaultMetrics(If(mMaxBarHeight > 0, mMaxBarHeight, 40))
        If mBarScale > 0 Then metrics.Scale = mBarScale
        Return draw.Draw(Me.ToString(), metrics)
    End Function

    ''' <summary>
    ''' Generates the Image for the Report Bar Code in the Specified Output Format.
    ''' </summary>
    Public Function GetImage(ByVal Output As String) As Image
        Return GetImage()
    End Function

    ''' <summary>
    ''' Generates the Base64 Encoding of the Bitmap.
    ''' </summary>
    Public Function GetBase64() As String
        Using image As Image = GetImage(), stream As New IO.MemoryStream()
            image.Save(stream, ImageFormat.Png)
            Return Convert.ToBase64String(stream.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' The String Representation of this Report Bar Code Object.
    ''' </summary>
    Overrides Function ToString() As String
        Return Me.Value
    End Function

End Class
End Namespace
