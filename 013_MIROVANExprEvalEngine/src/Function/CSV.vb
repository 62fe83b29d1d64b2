' Exposes CSV reading to expressions. Each public shared function takes the evaluator's argument
' array and turns 1-based row and column numbers, or a column header through NumCol, into 0-based
' indexes with ToIndex. It hands them through ReadColumn, ReadColumnByHeader or ReadRow to OpenCSV
' and returns the result as a string. Missing trailing arguments fall back to defaults: a missing
' count becomes 0 and a missing header flag becomes True. CSVToXML and CSVTranspose pass their
' arguments straight to IO_CSVToXML and Transpose.
Imports Newtonsoft.Json

' .CSV comma-delimited file

Namespace [Function]
Public Class CSV
    Inherits FunctionDelegate
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal name As String)
        MyBase.New(name)
    End Sub
    Public Sub New(ByVal name As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New(name, delegate_, min_args, max_args)
    End Sub
    Public Sub New(ByVal name As String, ByVal description As String, ByVal delegate_ As [Delegate], Optional ByVal min_args As Integer = 0, Optional ByVal max_args As Integer = 0)
        MyBase.New(name, description, delegate_, min_args, max_args)
    End Sub


    ' CSV(row_number, num_rows)
    ' singlular
        ' all value in column
    ' A,B,C
    ' 1,2,3
    ' 4,5,6
    ' 7,8,9

    Public Shared Function GetColumnCSV(ByVal args() As Object) As String
        ' args(0) is the 1-based column number; ToIndex subtracts one, so column 1 becomes index
        ' 0.
        Dim col_number As Integer = ToIndex(args(0), False)
        ' The header flag is the third argument and defaults to True with fewer than three
        ' arguments; with fewer than two, the row count below defaults to 0.
        Dim with_headers As Boolean = If(args.Length < 3, True, CBool(args(2)))
        Dim total_rows As Integer = If(args.Length < 2, 0, CInt(args(1)))
        ' ReadColumn takes the row count first and the column index second, and gives them to
        ' OpenCSV in the reverse order.
        Return ReadColumn(total_rows, col_number, with_headers)
    End Function

    Public Shared Function GetColumnCSVH(ByVal args() As Object) As String
        Dim col_header As String = args(0)
        Dim with_headers As Boolean = If(args.Length < 3, True, CBool(args(2)))
        Dim total_rows As Integer = If(args.Length < 2, 0, CInt(args(1)))
        ' args(0) is header text, so ToIndex with is_col True maps it through NumCol minus one.
        ' ReadColumnByHeader also passes False as OpenCSV's fourth argument, the only difference
        ' from GetColumnCSV's path.
        Return ReadColumnByHeader(total_rows, ToIndex(col_header, True), with_headers)
    End Function


    ' plural
        ' value comma delimit in row
    Public Shared Function GetRowCSV(ByVal args() As Object) As String
        ' Row 1 maps to index 0; the second argument is a column count here, not a row count.
        Dim row_number As Integer = ToIndex(args(0), False)
        Dim with_headers As Boolean = If(args.Length < 3, True, CBool(args(2)))
        Dim total_cols As Integer = If(args.Length < 2, 0, CInt(args(1)))
        Return ReadRow(row_number, total_cols, Nothing, with_headers)
    End Function

    Public Shared Function GetRowCSVH(ByVal args() As Object) As String
        Dim row_number As Integer = ToIndex(args(0), False)
        Dim with_headers As Boolean = If(args.Length < 3, True, CBool(args(2)))
        Dim total_cols As Integer = If(args.Length < 2, 0, CInt(args(1)))
        Dim row As Integer = row_number
        ' Same path as GetRowCSV; row is just a copy of row_number.
        Return ReadRow(row, total_cols, Nothing, with_headers)
    End Function

    ' GetCell(x, y)
    Public Shared Function GetCell(ByVal args() As Object) As String
        ' GetCell takes the row first: args(0) becomes a 0-based index, while args(1) goes on with
        ' no one subtracted, and headers are always read. For example, GetCell(3, 2) gives OpenCSV
        ' column 2 and row 2.
        Dim row As Object = ToIndex(args(0), False)
        Dim x As Object = args(1)
        Return ReadColumn(row, x, True)

    End Function

    Public Shared Function GetCellH(ByVal args() As Object) As String
        Dim row As Object = ToIndex(args(0), False)
        Dim x As Object = args(1)
        ' Same as GetCell but through ReadColumnByHeader, so OpenCSV gets False as its fourth
        ' argument; x must convert to Integer when bound to that parameter.
        Return ReadColumnByHeader(row, x, True)

    End Function

#Region "Implementation"
    ' --------------------------------------------------------- >>
    ' Impementation
    ' --------------------------------------------------------- >>

    Private Shared Function ToIndex(ByVal arg As Object, ByVal is_col As Boolean) As Integer
        ' Columns go through NumCol and rows through CInt, and both are made 0-based by
        ' subtracting one, so an argument of 0 gives -1.
        If is_col Then
            Return NumCol(CStr(arg)) - 1
        End If
        Return CInt(arg) - 1
    End Function

    Private Shared Function ReadColumn(ByVal row As Object, ByVal x As Object, ByVal read_headers As Boolean) As String
        ' OpenCSV takes the column position first and the row second; CStr turns its result into
        ' the returned text.
        Return CStr(OpenCSV(CInt(x), CInt(row), read_headers))
    End Function
    Private Shared Function ReadColumnByHeader(ByVal row As Object, ByVal x As Integer, ByVal read_headers As Boolean) As String
        Return CStr(OpenCSV(x, CInt(row), read_headers, False))
    End Function

    Private Shared Function ReadRow(ByVal row As Object, ByVal x As Integer, ByVal y As Object, ByVal [as] As Boolean) As String
        ' The column count goes first and the row index second to OpenCSV, the same order
        ' ReadColumn uses.
        Return CStr(OpenCSV(x, CInt(row), [as]))
    End Function

    Public Shared Function CSVToXML(ByVal args() As Object) As Object
        ' args(0) names the CSV file to read and args(1) the XML file; IO_CSVToXML's result is
        ' returned unchanged.
        Dim csv_filename As String = args(0)
        Dim xml_filename As String = args(1)
        Return IO_CSVToXML(csv_filename, xml_filename)
    End Function

    Public Shared Function CSVTranspose(ByVal args() As Object) As Object
        Dim str As String = args(0)
        Return Transpose(str)
    End Function
#End Region

End Class
End Namespace
