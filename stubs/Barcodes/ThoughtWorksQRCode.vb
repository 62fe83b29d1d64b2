' Stand-in for ThoughtWorks.QRCode, which no registry serves: QRCodeEncoder as the QR code shapes
' call it. ZXing.Net builds the symbol at the asked version and error correction; each module is
' drawn Scale pixels wide in the fore- and background colours.
Imports ZXing
Imports ZXing.Common
Imports ZXing.QrCode.Internal

Namespace Global.ThoughtWorks.QRCode.Codec

    Public Class QRCodeEncoder

        Public Enum ERROR_CORRECTION
            L
            M
            Q
            H
        End Enum

        ''' <summary>
        ''' The data mode. ZXing picks the mode from the text itself; BYTE also fixes the text
        ''' encoding to UTF-8.
        ''' </summary>
        Public Enum ENCODE_MODE
            ALPHA_NUMERIC
            NUMERIC
            [BYTE]
        End Enum

        Public Property QRCodeScale As Integer = 4
        ''' <summary>
        ''' 1 to 40; 0 lets the encoder pick the smallest version that holds the text.
        ''' </summary>
        Public Property QRCodeVersion As Integer = 7
        Public Property QRCodeErrorCorrect As ERROR_CORRECTION = ERROR_CORRECTION.M
        Public Property QRCodeEncodeMode As ENCODE_MODE = ENCODE_MODE.BYTE
        Public Property QRCodeForegroundColor As Color = Color.Black
        Public Property QRCodeBackgroundColor As Color = Color.White

        Public Function Encode(ByVal content As String) As Bitmap
            Dim hints As New Dictionary(Of EncodeHintType, Object)
            hints(EncodeHintType.MARGIN) = 0
            Select Case QRCodeErrorCorrect
                Case ERROR_CORRECTION.L : hints(EncodeHintType.ERROR_CORRECTION) = ErrorCorrectionLevel.L
                Case ERROR_CORRECTION.Q : hints(EncodeHintType.ERROR_CORRECTION) = ErrorCorrectionLevel.Q
                Case ERROR_CORRECTION.H : hints(EncodeHintType.ERROR_CORRECTION) = ErrorCorrectionLevel.H
                Case Else : hints(EncodeHintType.ERROR_CORRECTION) = ErrorCorrectionLevel.M
            End Select
            If QRCodeVersion > 0 Then hints(EncodeHintType.QR_VERSION) = QRCodeVersion
            If QRCodeEncodeMode = ENCODE_MODE.BYTE Then hints(EncodeHintType.CHARACTER_SET) = "UTF-8"

            Dim matrix As BitMatrix = New MultiFormatWriter().encode(content, BarcodeFormat.QR_CODE, 0, 0, hints)
            Dim scale As Integer = Math.Max(1, QRCodeScale)
            Dim bmp As New Bitmap(matrix.Width * scale, matrix.Height * scale)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(QRCodeBackgroundColor)
                Using fore As New SolidBrush(QRCodeForegroundColor)
                    For y As Integer = 0 To matrix.Height - 1
                        For x As Integer = 0 To matrix.Width - 1
                            If matrix(x, y) Then g.FillRectangle(fore, x * scale, y * scale, scale, scale)
                        Next
                    Next
                End Using
            End Using
            Return bmp
        End Function

    End Class

End Namespace
