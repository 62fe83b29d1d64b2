' Stand-in for Zen.Barcode, which no registry serves: the symbology list, the draw factory, a
' drawer and its metrics, as the barcode panels call them. The bars are encoded by ZXing.Net and
' drawn here at the asked bar scale and height.
Imports ZXing
Imports ZXing.Common

Namespace Global.Zen.Barcode

    ''' <summary>
    ''' The symbologies that can be drawn. Unknown (0) draws nothing.
    ''' </summary>
    Public Enum BarcodeSymbology
        Unknown = 0
        Code39 = 1
        Code93 = 2
        Codabar = 3
        Code128 = 4
        CodeEan8 = 5
        CodeEan13 = 6
        CodeUpcA = 7
        CodeUpcE = 8
        CodeInterleaved2Of5 = 9
        CodePdf417 = 10
        CodeDataMatrix = 11
    End Enum

    ''' <summary>
    ''' Scale is the width in pixels of the narrowest bar; MaxHeight the height of the bars.
    ''' </summary>
    Public Class BarcodeMetrics
        Public Property Scale As Integer = 1
        Public Property MaxHeight As Integer

        Public Sub New(ByVal maxHeight As Integer)
            Me.MaxHeight = maxHeight
        End Sub
    End Class

    ''' <summary>
    ''' Draws one symbology: ZXing encodes the text to modules, and each module becomes a
    ''' Scale-pixel black bar (or cell) on white.
    ''' </summary>
    Public Class BarcodeDraw
        Private ReadOnly _format As BarcodeFormat

        Friend Sub New(ByVal format As BarcodeFormat)
            _format = format
        End Sub

        Public Function GetDefaultMetrics(ByVal maxHeight As Integer) As BarcodeMetrics
            Return New BarcodeMetrics(maxHeight)
        End Function

        Public Function Draw(ByVal text As String, ByVal metrics As BarcodeMetrics) As Image
            Dim scale As Integer = Math.Max(1, metrics.Scale)
            Dim hints As New Dictionary(Of EncodeHintType, Object)
            hints(EncodeHintType.MARGIN) = 0
            Dim matrix As BitMatrix = New MultiFormatWriter().encode(text, _format, 0, Math.Max(1, metrics.MaxHeight), hints)
            ' A 1D code comes back one module per column; a 2D code keeps its rows.
            Dim oneD As Boolean = _format <> BarcodeFormat.PDF_417 AndAlso _format <> BarcodeFormat.DATA_MATRIX
            Dim rowHeight As Integer = If(oneD, Math.Max(1, metrics.MaxHeight), scale)
            Dim rows As Integer = If(oneD, 1, matrix.Height)
            Dim bmp As New Bitmap(matrix.Width * scale, rows * rowHeight)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                For y As Integer = 0 To rows - 1
                    For x As Integer = 0 To matrix.Width - 1
                        If matrix(x, If(oneD, 0, y)) Then
                            g.FillRectangle(Brushes.Black, x * scale, y * rowHeight, scale, rowHeight)
                        End If
                    Next
                Next
            End Using
            Return bmp
        End Function
    End Class

    Public NotInheritable Class BarcodeDrawFactory
        Private Sub New()
        End Sub

        Public Shared Function GetSymbology(ByVal symbology As BarcodeSymbology) As BarcodeDraw
            Select Case symbology
                Case BarcodeSymbology.Code39 : Return New BarcodeDraw(BarcodeFormat.CODE_39)
                Case BarcodeSymbology.Code93 : Return New BarcodeDraw(BarcodeFormat.CODE_93)
                Case BarcodeSymbology.Codabar : Return New BarcodeDraw(BarcodeFormat.CODABAR)
                Case BarcodeSymbology.Code128 : Return New BarcodeDraw(BarcodeFormat.CODE_128)
                Case BarcodeSymbology.CodeEan8 : Return New BarcodeDraw(BarcodeFormat.EAN_8)
                Case BarcodeSymbology.CodeEan13 : Return New BarcodeDraw(BarcodeFormat.EAN_13)
                Case BarcodeSymbology.CodeUpcA : Return New BarcodeDraw(BarcodeFormat.UPC_A)
                Case BarcodeSymbology.CodeUpcE : Return New BarcodeDraw(BarcodeFormat.UPC_E)
                Case BarcodeSymbology.CodeInterleaved2Of5 : Return New BarcodeDraw(BarcodeFormat.ITF)
                Case BarcodeSymbology.CodePdf417 : Return New BarcodeDraw(BarcodeFormat.PDF_417)
                Case BarcodeSymbology.CodeDataMatrix : Return New BarcodeDraw(BarcodeFormat.DATA_MATRIX)
            End Select
            Throw New ArgumentException("No drawer for symbology " & symbology.ToString(), "symbology")
        End Function
    End Class

End Namespace
