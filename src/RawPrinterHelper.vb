''' <summary>
''' Sends text to a printer as it is, byte for byte (character codes 0 to 255), without a driver:
''' control sequences for the cash drawer and the paper cutter. The job goes through the system's
''' print spooler, as "lp -d printer -o raw".
''' </summary>
Public Class RawPrinterHelper

    Public Shared Function SendStringToPrinter(printerName As String, text As String) As Boolean
        Dim inicio As New ProcessStartInfo("lp", "-s -d """ & printerName & """ -o raw")
        inicio.UseShellExecute = False
        inicio.RedirectStandardInput = True
        Using lp As Process = Process.Start(inicio)
            Dim bytes As Byte() = System.Text.Encoding.GetEncoding(28591).GetBytes(text)
            Try
                lp.StandardInput.BaseStream.Write(bytes, 0, bytes.Length)
                lp.StandardInput.Close()
            Catch ex As System.IO.IOException
                ' lp refused the printer and stopped reading: the job is not sent.
            End Try
            lp.WaitForExit()
            Return lp.ExitCode = 0
        End Using
    End Function
End Class
