' Panel control that renders its Text as a barcode image in the child control BarCode, with an
' optional caption in the label BarText beneath it. Each property setter ends in RefreshBarcode.
' RefreshBarcode lays out the children through SizeControls, draws a fresh image with the
' Zen.Barcode factory for the chosen symbology, disposes the image it replaced and sizes
' AutoScrollMinSize to the new image. The Resize handler only re-runs SizeControls, so the image
' itself is redrawn only when a property changes.
Option Explicit On

Option Strict On
Imports Zen.Barcode

Public Class BarcodePanel

#Region "Properties"
    ''' <summary>
    ''' RefreshBarcode draws nothing while this is BarcodeSymbology.Unknown.
    ''' </summary>
    Private m_Symbology As BarcodeSymbology
    ''' <summary>
    ''' Passed to GetDefaultMetrics as the bar height; m_BarScale then replaces the Scale of the
    ''' returned metrics.
    ''' </summary>
    Private m_MaxBarHeight As Integer = 40
    Private m_BarScale As Integer = 1
    Private m_ShowText As Boolean = True
    ''' <summary>
    ''' Used both to measure the caption height in SizeControls and as the caption label's font.
    ''' </summary>
    Private m_TextFont As Font = New Font("Arial", 11, FontStyle.Regular)
    ''' <summary>
    ''' Copied to BarText.ForeColor on every layout pass in SizeControls.
    ''' </summary>
    Private m_TextColor As Color

    <System.ComponentModel.Category("Appearance"), _
     System.ComponentModel.DisplayName("Show Text"), _
     System.ComponentModel.Description("The option to Show Text on the Barcode.")> _
    Public Property ShowText() As Boolean
        Get
            Return m_ShowText
        End Get
        Set(ByVal value As Boolean)
            ' The setters that compare first skip a redraw when the same value is assigned again.
            If m_ShowText <> value Then
                m_ShowText = value
                RefreshBarcode()
            End If
        End Set
    End Property

    <System.ComponentModel.Category("Appearance"), _
     System.ComponentModel.Description("The Barcode Symbology."), _
     System.ComponentModel.TypeConverter(GetType(System.ComponentModel.EnumConverter)), _
     System.ComponentModel.DefaultValue(BarcodeSymbology.Code128)> _
    Public Property Symbology() As BarcodeSymbology
        Get
            Return m_Symbology
        End Get

        Set(ByVal value As BarcodeSymbology)
            If m_Symbology <> value Then
                m_Symbology = value
                RefreshBarcode()
            End If
        End Set
    End Property

    <System.ComponentModel.Category("Appearance"), _
     System.ComponentModel.Description("The Barcode Scale used by this control."), _
     System.ComponentModel.DisplayName("Barcode Scale")> _
    Public Property BarScale() As Integer
        Get
            Return m_BarScale
        End Get

        Set(ByVal value As Integer)
            If m_BarScale <> value Then
                m_BarScale = value
                RefreshBarcode()
            End If
        End Set
    End Property

    <System.ComponentModel.Browsable(True)> _
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get

        Set(ByVal value As String)
            ' Overriding Text makes every content change redraw the barcode and refresh the
            ' caption text.
            If MyBase.Text <> value Then
                MyBase.Text = value
                RefreshBarcode()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The maximum height of the Bars in the Barcode.
    ''' </summary>
    <System.ComponentModel.Description("The maximum height of the rendered Barcode bars."), _
     System.ComponentModel.Category("Appearance")> _
    Public Property MaxBarHeight() As Integer
        Get
            Return m_MaxBarHeight
        End Get
        Set(ByVal value As Integer)
            If m_MaxBarHeight <> value Then
                m_MaxBarHeight = value
                RefreshBarcode()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Font Family for the Barcode Text as well as the Size.
    ''' </summary>
    <System.ComponentModel.DisplayName("Text Font"), _
     System.ComponentModel.Category("Report Barcode"), _
     System.ComponentModel.Browsable(True), _
      System.ComponentModel.Description("The Barcode Text Font.")> _
    Public Property TextFont() As Font
        Get
            Return m_TextFont
        End Get
        Set(ByVal value As Font)
            ' Unlike the other setters, TextFont and TextColor redraw even when the assigned value
            ' is unchanged.
            m_TextFont = value
            RefreshBarcode()
        End Set
    End Property

    ''' <summary>
    ''' The ForeColor for the Barcode Text.
    ''' </summary>
    <System.ComponentModel.Description("The Barcode Text Colour."), _
     System.ComponentModel.DisplayName("Text Colour"), System.ComponentModel.Category("Report Barcode"), _
     System.ComponentModel.Browsable(True)> _
    Public Property TextColor() As Color
        Get
            Return m_TextColor
        End Get
        Set(ByVal value As Color)
            m_TextColor = value
            RefreshBarcode()
        End Set
    End Property
#End Region

    Sub RefreshBarcode()
        SizeControls()
        ' BackColor is reset to white on every refresh, and BarCode and BarText take their
        ' background from the panel.
        Me.BackColor = Color.White
        BarCode.BackgroundImageLayout = ImageLayout.Center
        BarCode.BackColor = Me.BackColor
        ' The previous image is kept aside so it can be disposed once it has been replaced.
        Dim oldImage As Image = BarCode.BackgroundImage
        If m_Symbology <> BarcodeSymbology.Unknown AndAlso Not String.IsNullOrEmpty(Me.Text) Then
            Try
                Dim barcodeDraw As BarcodeDraw = BarcodeDrawFactory.GetSymbology(m_Symbology)
                Dim barcodeMetrics As BarcodeMetrics = barcodeDraw.GetDefaultMetrics(m_MaxBarHeight)
                barcodeMetrics.Scale = m_BarScale
                ' Draw may throw for text the symbology cannot encode. The Catch then leaves an
                ' empty image, so the exception never leaves the property setter.
                BarCode.BackgroundImage = barcodeDraw.Draw(Me.Text, barcodeMetrics)
            Catch ex As Exception
                BarCode.BackgroundImage = Nothing
            End Try
        Else
            BarCode.BackgroundImage = Nothing
        End If
        ' Disposing only when the old image differs from the shown one keeps the displayed bitmap
        ' alive.
        If oldImage IsNot Nothing AndAlso oldImage IsNot BarCode.BackgroundImage Then
            oldImage.Dispose()
        End If
        ' Only this line hides the caption; SizeControls sets Visible to True but never to False.
        BarText.Visible = m_ShowText
        SizeControls()
        If Me.BarCode.BackgroundImage Is Nothing Then
            ' A zero minimum asks for no scroll area. With an image, the minimum follows the image
            ' size so scrolling can reach all of it.
            Me.AutoScrollMinSize = New Size(0, 0)
        Else
            Me.AutoScrollMinSize = Me.BarCode.BackgroundImage.Size
        End If
    End Sub

    Private Sub BarcodePanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        SizeControls()
    End Sub

    ''' <summary>
    ''' BarCode always fills the full width. With ShowText on, BarText takes a bottom strip as tall
    ''' as the measured text. Example: a 200 by 100 panel whose text measures 18 pixels high gives
    ''' BarCode a height of 82 and places BarText at top 82.
    ''' </summary>
    Private Sub SizeControls()
        BarCode.Left = 0
        BarCode.Top = 0
        BarCode.Width = Me.Width
        If m_ShowText Then
            ' With no font or empty text the label keeps whatever height it had before.
            If TextFont IsNot Nothing AndAlso Not String.IsNullOrEmpty(Me.Text) Then
                Dim textSize As Size = TextRenderer.MeasureText(Me.Text, TextFont)
                BarText.Height = textSize.Height
            End If
            BarCode.Height = Me.Height - BarText.Height
            BarText.Left = 0
            BarText.Width = Me.Width
            BarText.Top = BarCode.Height
            BarText.ForeColor = m_TextColor
            BarText.Font = TextFont
            BarText.BackColor = Me.BackColor
            BarText.Visible = True
            BarText.TextAlign = System.Drawing.ContentAlignment.TopCenter
            BarText.BringToFront()
            BarText.Text = Me.Text
        Else
            BarCode.Height = Me.Height
        End If
    End Sub

End Class
