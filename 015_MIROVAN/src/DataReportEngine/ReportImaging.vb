Imports System.Drawing.Imaging
Imports System.IO
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Web
Imports System.Drawing.Design
Imports MIROVAN.DataReportEngine.ReportDrawing

Imports MIROVAN.DataReportEngine.HTML
Imports MIROVAN.DataReportEngine.HTML.CSS


Imports MIROVAN.DrawingLibrary


Imports DRE = MIROVAN.DataReportEngine

Namespace DataReportEngine
''' <summary>
''' <b>ReportImaging</b> Class.<br/>
''' <hr/>
''' This is the Report Imaging Class for storing, managing and processing the
''' Report Images.
''' </summary>
<Serializable()>
<XmlRoot("ReportImaging")>
<XmlType(TypeName:="ReportImaging")>
<Editor(GetType(ReportImagingEditor), GetType(UITypeEditor))>
Public Class ReportImaging
    Inherits ReportBaseImaging
    ''' <summary>
    ''' ReportImaging Default Constructor.
    ''' </summary>
    Public Sub New()
        ' The base class does all setup. Until set, the fields keep their type defaults: booleans
        ' False, strings and objects Nothing, and enums their zero member, so the image type is
        ' Picture.
        MyBase.New
    End Sub
    ''' <summary>
    ''' ReportImaging Constructor.
    ''' </summary>
    ''' <param name="Name">
    ''' Name of the Report Item that will be added to the Report Items Collection.
    ''' </param>
    Public Sub New(ByVal Name As String)
        MyBase.New
    End Sub
    ''' <summary>
    ''' Report Imaging Enumeration of Image Types.
    ''' </summary>
    Public Enum ImageTypes
        ''' <summary>
        ''' Picture is the zero member, so an item whose type is never set is treated as a Picture.
        ''' The XML serializer writes enum members by name, so renaming a member stops saved reports
        ''' from loading that value; moving members only changes the numbers behind them.
        ''' </summary>
        Picture
        Base64
        Shape
        Gauge
        Drawing
        Barcode
        QRCode
        Resource
    End Enum

    ''' <summary>
    ''' A zoom of 0 is also the default for a Single, so this initialiser changes nothing at
    ''' runtime.
    ''' </summary>
    Private myZoom As Single = 0
    Private myShape As ReportShapeBase
    Private myGauge As ReportGaugeBase
    Private myBarCode As ReportBarCode
    Private myQRCode As ReportQRCode
    Private mySource As String
    Private myBase64 As String
    Private myBorder As ReportTableBorder
    Private myAlt As String
    Private myLink As String
    Private myWidth As Integer
    Private myHeight As Integer
    Private myImageFormat As HTML.ImageFormats
    ''' <summary>
    ''' Holds Picture until assigned, since Picture is the zero member of ImageTypes.
    ''' </summary>
    Private myImageType As ImageTypes
    Private myDrawing As String
    Private myStyleClass As String
    Private myImageFile As String
    Private myAlign As HTML.IMAGEALIGN
    Private myResName As String
    Private myTarget As LinkTargets
    Private myLineBreak As LineBreaks
    Private myHorizontalRuler As ReportHorizontalRuler
    ''' <summary>
    ''' Off by default. When on, the image goes into the output as Base64 text, which makes the
    ''' output grow with the image size.
    ''' </summary>
    Private myEmbedded As Boolean
    ''' <summary>
    ''' Off by default, like the other image flags.
    ''' </summary>
    Private myTempFile As Boolean
    ''' <summary>
    ''' Off by default, so the image is not resized to a thumbnail unless this is set.
    ''' </summary>
    Private myThumbnail As Boolean
    Private myThumbnailSize As ReportDrawing.Size
    ''' <summary>
    ''' The zero value of RotateFlipType is RotateNoneFlipNone, so a new item is output without
    ''' rotation or flipping.
    ''' </summary>
    Private myRotation As System.Drawing.RotateFlipType

    Private myRule As String
    Private myRuleName As String
    ''' <summary>
    ''' The rule type picks whether the rule text is read as XQuery or Python, so it must match the
    ''' text in the rule field.
    ''' </summary>
    Private myRuleType As ReportCondition.RuleTypes

    Private myExpressions As ReportExpressionItems
    Private myFields As ReportFieldings

    ''' <summary>
    ''' Nothing is released at this level; all cleanup is passed to the base class, so the base call
    ''' must stay.
    ''' </summary>
    Protected Overrides Sub Dispose(disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Name of the Report Item.
    ''' </summary>
    <Category("Report Item")>
    <DisplayName("Name")>
    <Description("The Name of the Report Item.")>
    Public Overridable Property Name() As String
    ''' <summary>
    ''' Report Item Comments.
    ''' </summary>
    <Category("Report Item")>
    <DisplayName("Comments")>
    <Description("The Comments for the Report Item.")>
    <Editor(GetType(ReportItemTextEditor), GetType(UITypeEditor))>
    Public Overridable Property Comments() As String
    ''' <summary>
    ''' Get/Set the Report Item Build Option.
    ''' </summary>
    <Category("Report Output")>
    <DisplayName("Build Option")>
    <Description("The Build Option for the Report Item. The Report Item can be Included in the HTML and / or PDF Builds.")>
    <Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))>
    <RefreshProperties(RefreshProperties.All)>
    Public Property BuildOption() As ReportBaseOutput.BuildOptions
    ''' <summary>
    ''' Get/Set the Report Item Indent.
    ''' </summary>
    <Category("Report Output")>
    <DisplayName("Indent")>
    <Description("The Report Item Indent in Px.")>
    Public Property Indent() As Integer
    ''' <summary>
    ''' Get/Set the Report Item Padding.
    ''' </summary>
    <Category("Report Output")>
    <DisplayName("Padding")>
    <Description("The Report Item Padding in Px.")>
    Public Property Padding() As Integer
    ''' <summary>
    ''' Get/Set Editor Object.
    ''' </summary>
    <XmlIgnore()>
    <Category("Report Item")>
    <DisplayName("Editor")>
    <Description("The Report Properties Page Editor for the Report Item.")>
    <Editor(GetType(ReportImagingEditor), GetType(UITypeEditor))>
    Public Property Editor() As ReportImaging
    ''' <summary>
    ''' Report Image Format.
    ''' </summary>
    ''' <remarks>
    ''' <i>PNG, GIF, JPG, JPEG</i>.
    ''' </remarks>
    <Category("Report Image")>
    <DisplayName("Image Format")>
    <Description("The Image Format in the Report.")>
    Public Property ImageFormat() As MIROVAN.DataReportEngine.HTML.ImageFormats
    ''' <summary>
    ''' Report Image Type.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Image Type")>
    <Description("The Report Image Type as either a Picture, Shape, Gauge or a Shared Image.")>
    <RefreshProperties(RefreshProperties.All)>
    Public Property ImageType() As ImageTypes
    ''' <summary>
    ''' Report Image Zoom. <b>Experiment Only!</b>
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Image Zoom")>
    <Description("The Image Zoom for the Report Image.")>
    Public Property ImageZoom() As Single
    ''' <summary>
    ''' Name of the Shared Report Resource Image.
    ''' </summary>
    <Category("Report Item")>
    <DisplayName("Resource Name")>
    <Description("The Name of the Shared Report Resource Image.")>
    <TypeConverter(GetType(ReportResourcesList))>
    Public Property ResourceName() As String
    ''' <summary>
    ''' Report Shape Image Object.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Shape")>
    <Description("The Report Image Shape.")>
    <Editor(GetType(ReportShapeImageEditor), GetType(UITypeEditor))>
    <TypeConverter(GetType(ReportShapeBasePropertiesConverter))>
    <RefreshProperties(RefreshProperties.All)>
    Public Property Shape() As ReportShapeBase
    ''' <summary>
    ''' Report Gauge Image Object.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Gauge")>
    <Description("The Report Image Gauge.")>
    <RefreshProperties(RefreshProperties.All)>
    <TypeConverter(GetType(ReportGaugeBasePropertiesConverter))>
    Public Property Gauge() As ReportGaugeBase
    ''' <summary>
    ''' Report Base 64 Image String.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Base64")>
    <Description("The Report Image as an Embedded Base64 Data String.")>
    <Editor(GetType(ReportBase64Editor), GetType(UITypeEditor))>
    <TypeConverter(GetType(ReportBase64PropertiesConverter))>
    Public Property Base64() As String
    ''' <summary>
    ''' Report Drawing Image String.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Drawing")>
    <Description("The Report Drawing as an Embedded Base64 Data String.")>
    <Editor(GetType(ReportDrawingEditor), GetType(UITypeEditor))>
    <TypeConverter(GetType(ReportBase64PropertiesConverter))>
    Public Property Drawing() As String
    ''' <summary>
    ''' Report Barcode Image Object.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Barcode")>
    <Description("The Report Barcode Shape.")>
    <Editor(GetType(ReportBarCodeEditor), GetType(UITypeEditor))>
    <TypeConverter(GetType(ReportBarCodePropertiesConverter))>
    <RefreshProperties(RefreshProperties.All)>
    Public Property Barcode() As ReportBarCode
    ''' <summary>
    ''' Report QRCode Image Object.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("QR Code")>
    <Description("The Report QR Code Shape.")>
    <Editor(GetType(ReportQRCodeEditor), GetType(UITypeEditor))>
    <TypeConverter(GetType(ReportQRCodePropertiesConverter))>
    <RefreshProperties(RefreshProperties.All)>
    Public Property QRCode() As ReportQRCode
    ''' <summary>
    ''' Name of the CSS Style Class for the Image.
    ''' </summary>
    <Category("Report CSS")>
    <DisplayName("Style Class")>
    <Description("The Name of the CSS Style Class for the Image.")>
    <TypeConverter(GetType(CSSStyleClasses))>
    Public Property CSSClass() As String
    ''' <summary>
    ''' Report Image Alignment.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Align")>
    <Description("The Report Image Alignment.")>
    Public Property Align() As HTML.IMAGEALIGN
    ''' <summary>
    ''' Report Image Border.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Border")>
    <Description("The Report Image Border.")>
    Public Property Border() As ReportTableBorder
    ''' <summary>
    ''' Report Image Alternative Text.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Alt")>
    <Description("The Report Image Alternative Text.")>
    <Editor(GetType(ReportItemTextEditor), GetType(UITypeEditor))>
    Public Property Alt() As String
    ''' <summary>
    ''' Report Image Link.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Link")>
    <Description("The Report Image Link.")>
    Public Property Link() As String
    ''' <summary>
    ''' Report Image Link Target.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Link Target")>
    <Description("The Report Image Link Target.")>
    Public Property Target() As LinkTargets
    ''' <summary>
    ''' Get/Set the Report Item Line Break option.
    ''' </summary>
    <Category("Report Output")>
    <DisplayName("Line Break")>
    <Description("The Line Break option for the Report Item.")>
    <Editor(GetType(FlagEnumUIEditor), GetType(UITypeEditor))>
    <RefreshProperties(RefreshProperties.All)>
    Public Property LineBreak() As LineBreaks
    ''' <summary>
    ''' Report Horizontal Ruler. Above, Below or both.
    ''' </summary>
    <Category("Report Style")>
    <DisplayName("Horizontal Ruler")>
    <Description("The Report Horizontal Ruler either Above, Below or Both.")>
    Public Property HorizontalRuler() As ReportHorizontalRuler
    ''' <summary>
    ''' Report Image Embedding. <b>True</b> or <b>False</b>.
    ''' </summary>
    ''' <remarks>
    ''' Be cautious when using this option on large images and/or
    ''' large report sites. This may cause a slow down in loading.  
    ''' This option converts the image into Base64 and embeds
    ''' it into the report output.
    ''' </remarks>
    <Category("Report Image")>
    <DisplayName("Embedded")>
    <Description("Embed the Image in the Report Output by converting to Base 64. Not recommended for large Images!")>
    Public Property Embedded() As Boolean
    ''' <summary>
    ''' Report Image Temp File for Images. <b>True</b> or <b>False</b>.
    ''' </summary>
    ''' <remarks>
    ''' Link to a file in the report temp directory.
    ''' </remarks>
    <Category("Report Image")>
    <DisplayName("Temp File")>
    <Description("Use a Temp File for the Report Image.")>
    Public Property TempFile() As Boolean
    ''' <summary>
    ''' Report Image Thumbnail. <b>True</b> or <b>False</b>.
    ''' </summary>
    ''' <remarks>
    ''' Size the Report Image as a smaller size
    ''' thumbnail version of the image.
    ''' </remarks>
    <Category("Report Image")>
    <DisplayName("Thumbnail")>
    <Description("Thumbnail the Image in the Report by Resizing.")>
    Public Property Thumbnail() As Boolean
    ''' <summary>
    ''' Report Thumbnail Size.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Thumbnail Size")>
    <Description("The Thumbnail Image Size.")>
    Public Property ThumbnailSize() As ReportDrawing.Size
    ''' <summary>
    ''' Report Image Oritentation.
    ''' </summary>
    <Category("Report Image")>
    <DisplayName("Orientation")>
    <Description("The Report Image Output Orientation.")>
    Public Property Orientation() As System.Drawing.RotateFlipType
    ''' <summary>
    ''' Report Rule , Condition to be met.
    ''' </summary>
    ''' <remarks>
    ''' <b>XQuery</b> Rule Statement or <b>Python</b> Rule Statement.
    ''' </remarks>
    <Category("Report Condition")>
    <DisplayName("Rule")>
    <Description("The Conditional Rule of the Report Item.")>
    <Editor(GetType(ReportItemRuleEditor), GetType(UITypeEditor))>
    Public Property Rule() As String
    ''' <summary>
    ''' Name of the Shared Conditional Rule of the Report Item.
    ''' </summary>
    <Category("Report Condition")>
    <DisplayName("Rule Name")>
    <Description("The Name of the Shared Conditional Rule of the Report Item.")>
    <TypeConverter(GetType(ReportDataRulesList))>
    Public Property RuleName() As String
    ''' <summary>
    ''' Get/Set the Report Item Rule Type, Xquery or Python.
    ''' </summary>
    <Category("Report Condition")>
    <DisplayName("Rule Type")>
    <Description("The Type of the Report Rule as either XQuery or Python.")>
    Public Property RuleType() As ReportCondition.RuleTypes
    ''' <summary>
    ''' Report Item Namespace.
    ''' </summary>
    <Category("Report Data")>
    <DisplayName("Namespace")>
    <Description("The Report Item Namespace.")>
    <TypeConverter(GetType(ReportDataNamespacesList))>
    Public Property [Namespace]() As String
    ''' <summary>
    ''' Report Image Data Context.
    ''' </summary>
    <Category("Report Data")>
    <DisplayName("Data Context")>
    <Description("The Data Context for the Report Image.")>
    Public Property DataContext() As ReportDataContext
    ''' <summary>
    ''' Report Image Data Context Source.
    ''' </summary>
    <Category("Report Data")>
    <DisplayName("Context Source")>
    <Description("The Data Context Source for the Report Item as either a Local Data Context or a Report Shared Named Data Context.")>
    Public Property ContextSource() As ReportDataSourceContext.ContextSources
    ''' <summary>
    ''' Report Image Data Context Name.
    ''' </summary>
    <Category("Report Data")>
    <DisplayName("Context Name")>
    <Description("The Data Context Name for the Report Item as the Report Shared Data Context.")>
    <TypeConverter(GetType(ReportDataContextsList))>
    Public Property ContextName() As String
    ''' <summary>
    ''' Report Expressions List.
    ''' </summary>
    <Category("Report Item")>
    <DisplayName("Expressions")>
    <Description("The list of Report Expressions for the Report Image.")>
    <Title("Report Expressions")>
    <ItemName("ReportExpression")>
    Public Property Expressions() As ReportExpressionItems
    ''' <summary>
    ''' Report Image Field List.
    ''' </summary>
    <Category("Report Item")>
    <DisplayName("Fields")>
    <Description("The list of Report Fields for the Report Image.")>
    <Title("Report Fields")>
    <ItemName("ReportField")>
    Public Property Fields() As ReportFieldings
    ''' <summary>
    ''' Create Report Item as HTML string.
    ''' </summary>
    Public Function ToOutput() As String
        Dim source As String = Nothing
        Dim mime As String = "image/png"
        Select Case Me.ImageType
            Case ImageTypes.Base64
                source = Me.Base64
            Case ImageTypes.QRCode
                source = Me.QRCode.GetBase64()
            Case ImageTypes.Barcode
                source = Me.Barcode.GetBase64()
            Case ImageTypes.Gauge
                source = If(Me.Gauge Is Nothing, Nothing, Me.Gauge.GetBase64())
            Case ImageTypes.Shape
                source = If(Me.Shape Is Nothing, Nothing, Me.Shape.GetBase64())
            Case ImageTypes.Picture
                If Me.ContentFile Is Nothing OrElse Not IO.File.Exists(Me.ContentFile.URI) Then Return "<p class=""ReportError"">No image file " & System.Web.HttpUtility.HtmlEncode(If(Me.ContentFile Is Nothing, "", Me.ContentFile.URI)) & "</p>"
                source = Convert.ToBase64String(IO.File.ReadAllBytes(Me.ContentFile.URI))
                mime = "image/" & IO.Path.GetExtension(Me.ContentFile.URI).TrimStart("."c).ToLowerInvariant().Replace("jpg", "jpeg")
        End Select
        Return "<img src=""data:" & mime & ";base64," & source & """ alt=""" & System.Web.HttpUtility.HtmlEncode(Me.Alt) & """/>"
    End Function
    ''' <summary>
    ''' Build the Report Item, and add it to the Report Section Page.
    ''' </summary>
    Public Sub Build()

    End Sub
    ''' <summary>
    ''' Build the Report Item with a File Name, and add it to the Report Section Page.
    ''' </summary>
    ''' <param name="FileName">
    ''' Filename of the Report Section to save the Report Item.
    ''' </param>
    Public Sub Build(ByVal FileName As String)

    End Sub
    ''' <summary>
    ''' Build new Image.
    ''' </summary>
    Public Function BuildImage(Optional ByVal Alt As String = "") As Image
        ' Alt is optional and is an empty string when omitted.
        Return Nothing
    End Function
    ''' <summary>
    ''' Parse Resource Report Object.
    ''' </summary>
    Protected Function ParseResource(ByVal pImage As ReportResource, ByVal Parent As Object) As Object

        Return Nothing
    End Function
    ''' <summary>
    ''' Parse/Draw the Image Drawing.
    ''' </summary>
    ''' <param name="pCanvas">The Drawing Canvas.</param>
    Protected Sub ParseDrawing(ByVal pCanvas As CanvasCtl)

    End Sub
    ''' <summary>
    ''' Parse Fields.
    ''' </summary>
    Protected Function ParseFields(ByVal Save As String) As String

        Return Nothing
    End Function
    ''' <summary>
    ''' Parse Field.
    ''' </summary>
    Private Function ParseFields(ByVal pField As ReportFielding) As String

        Return Nothing
    End Function
    ''' <summary>
    ''' Save the Graphic object to the Temp Image.
    ''' </summary>
    Private Sub SaveGraphic(ByVal File As String,
                            ByVal pImage As Image,
                            ByVal pGraphic As Boolean)



    End Sub
    ''' <summary>
    ''' Saves the Image to a Temp Directory and converts ot to a PNG Format.
    ''' Returns the File Name and Path as a String. For Temp Images only.
    ''' </summary>
    ''' <param name="pImage">
    ''' Image to Save to Image Directory.
    ''' </param>
    ''' <returns>String</returns>
    Public Function SaveTempImage(ByVal pImage As Image) As String

        Return Nothing
    End Function
    ''' <summary>
    ''' Return the <b>System.Drawing.Image</b> of a <b>Image file</b>
    ''' </summary>
    ''' <remarks>If the <b>System.Drawing.Image</b> is
    ''' in use by the Windows Kernel use this function to load
    ''' it from a file.
    ''' </remarks>
    Private Function ReadFile(ByVal File As String) As Image

        Using stream As IO.Stream = IO.File.OpenRead(File), image As Image = Image.FromStream(stream)
            Return New Bitmap(image)
        End Using
    End Function
    ''' <summary>
    ''' Get Image Format.
    ''' </summary>
    Public Shared Function GetImageFormat(ByVal ImageFormat As HTML.ImageFormats) As System.Drawing.Imaging.ImageFormat

        Return Nothing
    End Function
    ''' <summary>
    ''' Set the Shape Data Field to the Shape Objects.
    ''' </summary>
    ''' <param name="pShape">
    ''' Drawing.
    ''' </param>
    ''' <param name="Data">
    ''' Shape Data in XML String.
    ''' </param>
    ''' <param name="Field">
    ''' Shape Field for the Shape Data.
    ''' </param>
    Public Shared Sub SetShape(ByVal pShape As Shape,
                               ByVal Data As String,
                               ByVal Field As String,
                               Optional ByVal Pattern As String = "$Field.")


    End Sub
    ''' <summary>
    ''' Both arguments are Uri values, so callers must pass parsed URIs rather than raw path
    ''' strings.
    ''' </summary>
    Private Sub DoShapeImageData(uri As Uri, pDataset As Uri)


    End Sub
    ''' <summary>
    ''' Collate or Layer Field Data Source Statements.
    ''' </summary>
    Private Sub Collate()


    End Sub
    ''' <summary>
    ''' The instance form takes no arguments. The shared overload below takes the shape explicitly,
    ''' so it works without a ReportImaging instance.
    ''' </summary>
    Public Function GetShape() As EnhShape
        Return Nothing
    End Function

    ''' <summary>
    ''' Shared, so it reads only what the caller passes in and no state of any instance.
    ''' </summary>
    Public Shared Function GetShape(ByVal pShape As ReportShapeBase) As EnhShape

        Return Nothing
    End Function
    ''' <summary>
    ''' Return the Gauge image.
    ''' </summary>
    Public Function GetGauge() As Gauges
        ' Returned as the Gauges type, not a drawn Image. The shared GetImage overload that takes
        ' a ReportGaugeBase is the one that returns an Image.
        Return Nothing
    End Function
    ''' <summary>
    ''' Return the Report Image.
    ''' </summary>
    Public Function GetImage() As Image

        ' The instance form reads this item. The shared overloads take the item or a gauge
        ' explicitly, and the argument type picks which one runs.
        Return GetImage(Me)
    End Function
    ''' <summary>
    ''' Return the Report Image.
    ''' </summary>
    ''' <param name="pImage">Report Image.</param>
    Public Shared Function GetImage(ByVal pImage As ReportImaging) As Image

        ' The image of the item's image type, as ToOutput writes it; Nothing where it has none.
        Select Case pImage.ImageType
            Case ImageTypes.Base64
                If String.IsNullOrEmpty(pImage.Base64) Then Return Nothing
                Return Image.FromStream(New MemoryStream(Convert.FromBase64String(pImage.Base64)))
            Case ImageTypes.QRCode
                Dim code As String = If(pImage.QRCode Is Nothing, "", pImage.QRCode.GetBase64())
                If code = "" Then Return Nothing
                Return Image.FromStream(New MemoryStream(Convert.FromBase64String(code)))
            Case ImageTypes.Barcode
                Return If(pImage.Barcode Is Nothing, Nothing, pImage.Barcode.GetImage())
            Case ImageTypes.Gauge
                Return If(pImage.Gauge Is Nothing, Nothing, GetImage(pImage.Gauge))
            Case ImageTypes.Picture
                If pImage.ContentFile Is Nothing OrElse Not IO.File.Exists(pImage.ContentFile.URI) Then Return Nothing
                Return pImage.ReadFile(pImage.ContentFile.URI)
        End Select
        Return Nothing
    End Function
    ''' <summary>
    ''' Return the Gauge image.
    ''' </summary>
    ''' <param name="pGauge">Report Gauge.</param>
    Public Shared Function GetImage(ByVal pGauge As ReportGaugeBase) As Image

        Return pGauge.GetImage()
    End Function
    ''' <summary>
    ''' Return the Report Image Size.
    ''' </summary>
    Private Function GetSize() As DRE.ReportDrawing.Size

        Return Nothing
    End Function
    ''' <summary>
    ''' Get the Report Image Alignment.
    ''' </summary>
    ''' <returns>String.</returns>
    Public Function GetAlign() As String

        Return Nothing
    End Function
    ''' <summary>
    ''' Get the Report Image Alignment.
    ''' </summary>
    ''' <param name="pAlign">Report Image Alignment.</param>
    ''' <returns>String.</returns>
    Public Shared Function GetAlign(ByVal pAlign As HTML.IMAGEALIGN) As String

        Return Nothing
    End Function
    ''' <summary>
    ''' Get the Temp Image File.
    ''' </summary>
    ''' <param name="pImageFormat">Report Image Format.</param>
    ''' <returns>String.</returns>
    Public Function GetTempImageFile(Optional ByVal pImageFormat As System.Drawing.Imaging.ImageFormat = Nothing) As String

        ' When the format is omitted it arrives as Nothing, so any code here that reads the format
        ' must handle a Nothing value.
        Return Nothing
    End Function
    ''' <summary>
    ''' Set the Report Image Report object.
    ''' </summary>
    Public Overrides Sub SetReport(ByVal pReport As Report)

    End Sub
    ''' <summary>
    ''' Set the Report Item Parent object.
    ''' </summary>
    ''' <param name="pValue">
    ''' Parent object.
    ''' </param>
    Public Overrides Sub SetParent(ByVal pValue As ReportBase)

    End Sub
    ''' <summary>
    ''' Set the Report Item Namespace.
    ''' </summary>
    ''' <param name="pValue">
    ''' Namespace composed of the Namespace Prefix and the XML Namespace URI.
    ''' </param>
    Public Overrides Sub SetNamespace(ByVal pValue As String)

    End Sub
    ''' <summary>
    ''' Set the Report Item.
    ''' </summary>
    ''' <param name="pReport">
    ''' Report object.
    ''' </param>
    ''' <param name="Parent">
    ''' Report Item object.
    ''' </param>
    Public Overrides Sub SetItem(ByVal pReport As Report,
                                 ByVal Parent As ReportBase)

    End Sub
    ''' <summary>
    ''' Set the Report Item.
    ''' </summary>
    ''' <param name="pReport">
    ''' Report object.
    ''' </param>
    ''' <param name="Parent">
    ''' Report Item object.
    ''' </param>
    ''' <param name="contextItem">
    ''' Report Data Object.
    ''' </param>
    Public Overrides Sub SetItem(ByVal pReport As Report,
                                 ByVal Parent As ReportBase, ByVal contextItem As Object)

    End Sub
    ''' <summary>
    ''' Evaluate the Report Item Rule.
    ''' </summary>
    '''  <returns>Boolean.</returns>
    Public Overridable Overloads Function RuleToBoolean() As Boolean


        ' Overridable so a derived item can supply its own rule test. This form always yields
        ' True, so the item always counts as passing its rule.
        Return True
    End Function
    ''' <summary>
    ''' Override the <i>System.Object.ToString</i> Method.
    ''' </summary>
    ''' <returns>String.</returns>
    Public Overrides Function ToString() As String

        Return Nothing
    End Function

End Class
End Namespace
