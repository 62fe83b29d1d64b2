' Supplies the value sets for report elements: borders, content and context sources, field output
' kinds, placement, shadows, shapes and value sources. Only enumerations live here, with no state
' and no call order.
#Region " Imports Directives "

Imports MIROVAN.DataAssetEngine
Imports MIROVAN.EnhControls
Imports System.Xml

Imports System.Data.SqlClient
Imports System.Data.OleDb

Imports Saxon.Api

#End Region

Namespace DataReportEngine

#Region " Enumerations "

    ''' <summary>
    ''' It has the same names and values as EnhControls.BorderStyles, but it is a separate type.
    ''' </summary>
    Public Enum BorderStyles As Integer
        None = 0
        FixedSingle = 1
        Fixed3D = 2
        Sunken = 3
    End Enum

    Public Enum ContentTypes As Integer
        Literal = 0
        File = 1
        ''' <summary>
        ''' Content from a report's shared named query (ReportChartDataPoints.HasSharedData).
        ''' </summary>
        [Shared] = 2
    End Enum

    Public Enum ContextTypes As Integer
        None = 0
        Root = 1
        XQuery = 2
        Python = 3
        XML = 4
        ''' <summary>
        ''' Each tabular format comes as a with-header and no-header pair in adjacent values, for
        ''' example CSV_WithHeader = 5 and CSV_NoHeader = 6.
        ''' </summary>
        CSV_WithHeader = 5
        CSV_NoHeader = 6
        XLS_WithHeader = 7
        XLS_NoHeader = 8
        XLSX_WithHeader = 9
        XLSX_NoHeader = 10
        JSon = 11
        HTML = 12
        MS_SQL = 13
        MDB = 14
        ODBC = 15
        OLEDB = 16
        MySQL = 17
    End Enum

    ''' <summary>
    ''' Query, Expression, Constant and XSLT are single bits, so they combine: Query Or XSLT = 9.
    ''' All is 0, with no bit set, so HasFlag(All) is true for every value; test for All by equality
    ''' instead.
    ''' </summary>
    <Flags()>
    Public Enum FieldOutputs As Integer
        All = 0
        Query = 1
        Expression = 2
        Constant = 4
        XSLT = 8
    End Enum

    Public Enum OutputPositions As Integer
        Left = 0
        Right = 1
        Both = 2
        ''' <summary>
        ''' Not placed yet (ReportConstant resets its position to it when it joins a report).
        ''' </summary>
        None = 3
    End Enum

    Public Enum SerializationMethod As Integer
        Shallow = 0
        Deep = 1
    End Enum

    Public Enum ShadowPositions As Integer
        TopLeft = 0
        TopRight = 1
        BottomRight = 2
        BottomLeft = 3
    End Enum

    ''' <summary>
    ''' Rectangle through Triangle (0 to 3) carry the same values as EnhControls.Shapes, and members
    ''' 4 to 12 extend that list.
    ''' </summary>
    Public Enum Shapes As Integer
        Rectangle = 0
        Circle = 1
        Hexagon = 2
        Triangle = 3
        Square = 4
        Ellipse = 5
        RndRectangle = 6
        Star = 7
        Heart = 8
        UpArrow = 9
        DownArrow = 10
        LeftArrow = 11
        RightArrow = 12
    End Enum

    Public Enum URIValueTypes As Integer
        Literal = 0
        Query = 1
    End Enum

    Public Enum ValueTypes As Integer
        Literal = 0
        XQuery = 1
        Python = 2
    End Enum

#End Region

End Namespace
