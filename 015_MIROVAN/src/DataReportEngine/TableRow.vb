' Holds the layout settings for an HTML-style table (border, padding, spacing, size, caption,
' alignment and paging) plus per-field maps of header, alignment and width keyed by field name.
' Each map stays Nothing until its first Add call creates it, so every Get checks for Nothing and
' for a missing key and returns Nothing instead of throwing. GetAlignForField passes the stored
' alignment through GetAlignForTable, so callers get the HTML word rather than the enum.
' FieldExists looks across all three maps.
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Drawing.Drawing2D
Imports System.Xml.Serialization

Namespace DataReportEngine
    Public Class TableRow

#Region " Enums  "

        ''' <summary>
        ''' Values are 0, 1 and 2 in declared order, so an unset HorizontalAlign reads as
        ''' Left_Justify.
        ''' </summary>
        Public Enum HAlign
            Left_Justify
            Right_Justify
            Center
        End Enum

#End Region

#Region " Methods  "

        ''' <summary>
        ''' Assigning through the indexer adds or overwrites, so a second call for the same field
        ''' replaces its header; keys use the default case-sensitive string comparer.
        ''' </summary>
        Public Sub AddHeaderForField(ByVal sField As String, ByVal sHeader As String)
            If Headers Is Nothing Then Headers = New Dictionary(Of String, String)
            Headers(sField) = sHeader
        End Sub

        Public Function GetHeaderForField(ByVal sField As String) As String
            If Headers Is Nothing OrElse Not Headers.ContainsKey(sField) Then Return Nothing
            Return Headers(sField)
        End Function

        Public Sub AddAlignForField(ByVal sField As String, ByVal nAlign As HAlign)
            If Aligns Is Nothing Then Aligns = New Dictionary(Of String, HAlign)
            Aligns(sField) = nAlign
        End Sub

        ''' <summary>
        ''' Returns the HTML align word for the field, for example "right" for Right_Justify, or
        ''' Nothing when no alignment was stored.
        ''' </summary>
        Public Function GetAlignForField(ByVal sField As String) As String
            If Aligns Is Nothing OrElse Not Aligns.ContainsKey(sField) Then Return Nothing
            Return GetAlignForTable(Aligns(sField))
        End Function

        ''' <summary>
        ''' The HTML align value of the alignment (left, right or center).
        ''' </summary>
        Public Function GetAlignForTable(ByVal nAlign As HAlign) As String
            ' Case Else catches Center and any other integer cast to HAlign, so an out-of-range
            ' value such as 7 still yields "center".
            Select Case nAlign
                Case HAlign.Left_Justify : Return "left"
                Case HAlign.Right_Justify : Return "right"
                Case Else : Return "center"
            End Select
        End Function

        ''' <summary>
        ''' Whether a header, alignment or width has been set for the field.
        ''' </summary>
        Public Function FieldExists(ByVal sField As String) As Boolean
            ' True if any one map holds the field; a field given only a width, such as "Qty" with
            ' "40", counts as existing.
            Return (Headers IsNot Nothing AndAlso Headers.ContainsKey(sField)) OrElse
                   (Aligns IsNot Nothing AndAlso Aligns.ContainsKey(sField)) OrElse
                   (Widths IsNot Nothing AndAlso Widths.ContainsKey(sField))
        End Function

        Public Sub AddWidthForField(ByVal sField As String, ByVal sWidth As String)
            If Widths Is Nothing Then Widths = New Dictionary(Of String, String)
            Widths(sField) = sWidth
        End Sub

        Public Function GetWidthForField(ByVal sField As String) As String
            If Widths Is Nothing OrElse Not Widths.ContainsKey(sField) Then Return Nothing
            Return Widths(sField)
        End Function

#End Region

#Region " Properties  "

        Public Property Border() As Integer

        Public Property CellPadding() As Integer

        Public Property CellSpacing() As Integer

        Public Property CSSClass() As String

        Public Property Height() As String

        Public Property Width() As String

        Public Property Columns() As TableColumns

        ''' <summary>
        ''' The table's caption (its title).
        ''' </summary>
        Public Property Heading() As String

        ''' <summary>
        ''' The table's horizontal alignment.
        ''' </summary>
        Public Property HorizontalAlign() As HAlign

        ''' <summary>
        ''' The vertical alignment of the table's rows and cells.
        ''' </summary>
        Public Property VerticalAlign() As HTML.VALIGN

        ''' <summary>
        ''' Whether the table is printed in pages (RowsPerPage rows to a page).
        ''' </summary>
        Public Property PagedPrint() As Boolean

#End Region

#Region " Variables  "

        ''' <summary>
        ''' The Add methods create these on demand and they are never exposed, so the Get methods
        ''' and FieldExists are their only readers.
        ''' </summary>
        Private Headers As Dictionary(Of String, String)
        Private Aligns As Dictionary(Of String, HAlign)
        Private Widths As Dictionary(Of String, String)

#End Region

    End Class
End Namespace
