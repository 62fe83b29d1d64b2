' Defines the value sets for document output: PDF resolution under ContentConvertor.PDFDocument,
' and page orientation, text alignment and header or footer placement under
' ContentConvertor.PrintDocument. Only Integer-backed enumerations live here, so there is no
' shared state and no call order.
#Region " Imports "

Imports System.Web
Imports System.Windows.Forms
Imports System.Management

Imports MIROVAN.EnhControls
Imports MIROVAN.XmlEditor
Imports MIROVAN.DrawingLibrary
Imports MIROVAN.DataAssetEngine
Imports MIROVAN.DataReportEngine

Imports TuesPechkin
Imports Saxon.Api
Imports ThoughtWorks
Imports Newtonsoft
Imports Newtonsoft.Json

Imports Zen.Barcode
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports ThoughtWorks.QRCode.Codec.Util
Imports unvell.ReoGrid

#End Region

Namespace ContentConvertor.PDFDocument
#Region " PDF Document Enumerations "

    ''' <summary>
    ''' Each value is the resolution in dots per inch, so CInt(High_600_Dpi) gives 600 directly. No
    ''' member is 0, so an unset field of this type holds no named value.
    ''' </summary>
    Public Enum DPIResolution As Integer
        Very_Low_75_Dpi = 75
        Low_150_Dpi = 150
        Medium_300_Dpi = 300
        High_600_Dpi = 600
        Max_1200_Dpi = 1200
    End Enum

#End Region
End Namespace

Namespace ContentConvertor.PrintDocument
#Region " Print Document Enumerations "

    Public Enum PageOrientation As Integer
        Portrait = 0
        Landscape = 1
    End Enum

    Public Enum TextAlignment As Integer
        Left = 0
        Center = 1
        Right = 2
    End Enum

    Public Enum TextPlacement As Integer
        None = 0
        Header = 1
        Footer = 2
    End Enum

#End Region
End Namespace
