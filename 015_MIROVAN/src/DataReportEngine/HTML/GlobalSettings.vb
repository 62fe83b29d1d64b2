' Gives the HTML output options for alignment, images, line breaks and link targets as
' Integer-backed enumerations, with no state and no call order.
#Region " Imports Directives "

Imports System
Imports System.Runtime
Imports System.Windows.Forms
Imports System.Web
Imports Newtonsoft.Json
#End Region

Namespace DataReportEngine.HTML

#Region " Enumerations "

    Public Enum ALIGN As Integer
        NotSet = 0
        Left = 1
        Center = 2
        Right = 3
        Justify = 4
    End Enum

    Public Enum IMAGEALIGN As Integer
        NotSet = 0
        Left = 1
        Right = 2
        Top = 3
        Middle = 4
        Bottom = 5
        Baseline = 6
        TextTop = 7
        AbsoluteMiddle = 8
        AbsoluteBottom = 9
    End Enum

    Public Enum ImageFormats As Integer
        Bmp = 0
        Emf = 1
        Png = 2
        Gif = 3
        Jpeg = 4
        Tiff = 5
        Wmf = 6
    End Enum

    Public Enum ImagePositions As Integer
        Left = 0
        Right = 1
    End Enum

    ''' <summary>
    ''' Before and After are separate bits, so Before Or After = 3 means a break on both sides, and
    ''' None = 0 means a break on neither.
    ''' </summary>
    <Flags()>
    Public Enum LineBreaks As Integer
        None = 0
        Before = 1
        After = 2
    End Enum

    ''' <summary>
    ''' The members from _blank onward carry the names of the HTML target keywords, and _none = 0 is
    ''' the unset default.
    ''' </summary>
    Public Enum LinkTargets As Integer
        _none = 0
        _blank = 1
        _parent = 2
        _self = 3
        _top = 4
    End Enum

    Public Enum VALIGN As Integer
        NotSet = 0
        Top = 1
        Middle = 2
        Bottom = 3
        Baseline = 4
    End Enum

#End Region

End Namespace
