' Exposes barcode display settings to a designer property grid through System.ComponentModel
' attributes, grouping them under "Appearance" and "Report Barcode" categories. Private fields
' hold the symbology, bar scale, maximum bar height, background fill flag, text font and text
' colour. Text is passed straight through to the base class. A private handler is bound to the
' base class Resize event, next to the public RefreshBarcode and private Render methods.
Imports System.ComponentModel
Imports Zen.Barcode


Namespace DataReportEngine
Public Class BarcodePanel

    Private _Symbology As BarcodeSymbology
    Private _BarScale As Integer
    Private _MaxBarHeight As Integer
    Private _FillBackground As Boolean
    Private _TextFont As Font
    Private _TextColour As Color

    <DisplayName("Show Text"),
    Description("The option to Show Text on the Barcode."),
    Category("Appearance")>
    Public Property ShowText() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
        End Set
    End Property

    ''' <summary>
    ''' EnumConverter lets the grid list the BarcodeSymbology members as choices. DefaultValue casts
    ''' the integer 4 to that enum, so the grid treats the matching member as the default value and
    ''' the target of Reset.
    ''' </summary>
    <TypeConverter(GetType(EnumConverter)),
     Category("Appearance"),
     DefaultValue(CType(4, BarcodeSymbology)),
     Description("The Barcode Symbology.")>
    Public Property Symbology() As BarcodeSymbology
        Get
            Return Nothing
        End Get
        Set(ByVal value As BarcodeSymbology)
        End Set
    End Property

    <Description("The Barcode Scale used by this control."),
    DisplayName("Barcode Scale"),
    Category("Appearance")>
    Property BarScale() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Overriding only to add Browsable(True) makes the base Text appear in the property grid. Both
    ''' accessors delegate to MyBase, so the value is stored where the base class keeps it.
    ''' </summary>
    <Browsable(True)>
    Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            MyBase.Text = value
        End Set
    End Property


    <Category("Appearance"),
    Description("The maximum height of the rendered Barcode bars.")>
    Property MaxBarHeight() As Integer
        Get
            Return 0
        End Get
        Set(ByVal value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Font and colour sit in their own "Report Barcode" category, so the grid shows them apart
    ''' from the Appearance group.
    ''' </summary>
    <Category("Report Barcode"),
     Description("The Barcode Text Font."),
     Browsable(True),
     DisplayName("Text Font")>
    Property TextFont() As Font
        Get
            Return Nothing
        End Get
        Set(ByVal value As Font)
        End Set
    End Property

    ''' <summary>
    ''' The grid label reads "Text Colour", but code must use the member name TextColor.
    ''' </summary>
    <Category("Report Barcode"),
     Browsable(True), DisplayName("Text Colour"),
      Description("The Barcode Text Colour.")>
    Public Property TextColor() As Color
        Get
            Return Nothing
        End Get
        Set(ByVal value As Color)
        End Set
    End Property

    Public Sub RefreshBarcode()
    End Sub

    ''' <summary>
    ''' Handles MyBase.Resize attaches this handler to every size change of the base control without
    ''' an explicit AddHandler.
    ''' </summary>
    Private Sub BarcodePanel_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
    End Sub

    Private Sub Render()
    End Sub

End Class
End Namespace
