' Small replacement for the ThoughtWorks QRCode encoder: it hands the encoding on to QRCoder
' (error-correction level M) and draws the module matrix itself into a Bitmap.
Imports System.Drawing
Imports QRCoder

Namespace ThoughtWorks.QRCode.Codec

    Public Class QRCodeEncoder

        Public Enum ENCODE_MODE
            ALPHA_NUMERIC
            NUMERIC
            [BYTE]
        End Enum

        ' QRCoder picks the most compact mode for the content by itself; this is kept for callers.
        Public Property QRCodeEncodeMode As ENCODE_MODE = ENCODE_MODE.BYTE
        Public Property QRCodeScale As Integer = 4
        ' 0 = the smallest version that fits; 1..40 = that fixed version.
        Public Property QRCodeVersion As Integer = 0
        Public Property QRCodeBackgroundColor As Color = Color.White
        Public Property QRCodeForegroundColor As Color = Color.Black

        Public Function Encode(content As String, encoding As System.Text.Encoding) As Bitmap
            Dim forceUtf8 As Boolean = encoding IsNot Nothing AndAlso encoding.CodePage = 65001
            Dim version As Integer = If(QRCodeVersion > 0, QRCodeVersion, -1)
            Dim scale As Integer = Math.Max(1, QRCodeScale)
            Using generator As New QRCodeGenerator()
                Using data As QRCodeData = generator.CreateQrCode(If(content, ""), QRCodeGenerator.ECCLevel.M,
                                                                  forceUtf8:=forceUtf8,
                                                                  eciMode:=If(forceUtf8, QRCodeGenerator.EciMode.Utf8, QRCodeGenerator.EciMode.Default),
                                                                  requestedVersion:=version)
                    Dim matrix = data.ModuleMatrix
                    Dim size As Integer = matrix.Count
                    Dim bmp As New Bitmap(size * scale, size * scale)
                    Using g As Graphics = Graphics.FromImage(bmp)
                        Using back As New SolidBrush(QRCodeBackgroundColor), fore As New SolidBrush(QRCodeForegroundColor)
                            g.FillRectangle(back, 0, 0, size * scale, size * scale)
                            For y As Integer = 0 To size - 1
                                For x As Integer = 0 To size - 1
                                    If matrix(y)(x) Then g.FillRectangle(fore, x * scale, y * scale, scale, scale)
                                Next
                            Next
                        End Using
                    End Using
                    Return bmp
                End Using
            End Using
        End Function

    End Class

End Namespace
