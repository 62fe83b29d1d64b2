Namespace DataReportEngine

    ''' <summary>
    ''' Writes a chart's data points in their delimited form: "x,y" pairs separated by ";".
    ''' ReportChartDataPoints outputs its literal values through it.
    ''' </summary>
    Public Class Charting

        ''' <summary>
        ''' The points as "x,y" pairs separated by ";"; the pairs may come separated by ";" or by
        ''' line breaks, with spaces around the numbers. Entries without both values are left out.
        ''' </summary>
        Public Function ToPointString(ByVal points As String) As String
            If String.IsNullOrEmpty(points) Then Return String.Empty
            Dim pairs As New List(Of String)
            For Each entry As String In points.Split(New Char() {";"c, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                Dim xy As String() = entry.Split(","c)
                If xy.Length >= 2 AndAlso xy(0).Trim().Length > 0 AndAlso xy(1).Trim().Length > 0 Then
                    pairs.Add(xy(0).Trim() & "," & xy(1).Trim())
                End If
            Next
            Return String.Join(";", pairs)
        End Function

    End Class

End Namespace
