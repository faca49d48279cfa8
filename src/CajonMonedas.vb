' Opens a cash drawer by sending a short control sequence, either as raw text to a named printer
' or as one byte on a serial port. The semicolon-separated overload of Abrir turns up to five
' numeric fields into characters. It then chooses the printer route for "USB" ports, or writes the
' sequence to sp.pcd and hands that file with the port name to sp.bat. AbrirSinImpresora skips the
' printer entirely and writes a single command byte to the serial port it opens.
Imports System.IO.Ports
Imports ConexionBD
Imports Configuracion
Imports System.Linq
Imports System.Windows.Forms
Public Class CajonMonedas

    Public Sub Abrir(impresora As String, secuencia As String, puerto As String)
        Dim byte1 As String = ""
        Dim byte2 As String = ""
        Dim byte3 As String = ""
        Dim byte4 As String = ""
        Dim byte5 As String = ""

        ' Missing or blank fields become Chr(0), and fields past the fifth are ignored.
        If UBound(Split(secuencia, ";")) >= 0 Then byte1 = Split(secuencia, ";")(0)
        ' Each field goes through Val then Chr, so "7;12" yields Chr(7), Chr(12) and three Chr(0).
        If UBound(Split(secuencia, ";")) >= 1 Then byte2 = Split(secuencia, ";")(1)
        If UBound(Split(secuencia, ";")) >= 2 Then byte3 = Split(secuencia, ";")(2)
        If UBound(Split(secuencia, ";")) >= 3 Then byte4 = Split(secuencia, ";")(3)
        If UBound(Split(secuencia, ";")) >= 4 Then byte5 = Split(secuencia, ";")(4)
        ' The "USB" test ignores case, and an empty printer name falls through to the batch-file
        ' route.
        If UCase(puerto).Contains("USB") And impresora.Length > 0 Then
            RawPrinterHelper.SendStringToPrinter(impresora, Chr(CInt(Val(byte1))).ToString + Chr(CInt(Val(byte2))).ToString + Chr(CInt(Val(byte3))).ToString + Chr(CInt(Val(byte4))).ToString + Chr(CInt(Val(byte5))).ToString)
        Else
            Dim numero_puerto As Integer = FreeFile()
            FileOpen(1, "sp.pcd", OpenMode.Output)
            PrintLine(1, Chr(CInt(Val(byte1))).ToString + Chr(CInt(Val(byte2))).ToString + Chr(CInt(Val(byte3))).ToString + Chr(CInt(Val(byte4))).ToString + Chr(CInt(Val(byte5))).ToString)
            FileClose(1)

            ' If the port name holds any shell-special character, sp.pcd is still written but
            ' sp.bat is not run.
            If puerto Is Nothing OrElse puerto.IndexOfAny("&|<>^""%".ToCharArray()) < 0 Then
                ' Shell starts the batch file without waiting for it to finish.
                Shell("sp.bat " + puerto + " sp.pcd", AppWinStyle.NormalFocus)
            End If
        End If

    End Sub

    Public Sub Abrir(impresora As String, puerto As String, carac1 As String, carac2 As String, carac3 As String, carac4 As String, carac5 As String)
        ' This overload ignores puerto and always uses the raw printer route.
        RawPrinterHelper.SendStringToPrinter(impresora, Chr(CInt(Val(carac1))).ToString + Chr(CInt(Val(carac2))).ToString + Chr(CInt(Val(carac3))).ToString + Chr(CInt(Val(carac4))).ToString + Chr(CInt(Val(carac5))).ToString)


    End Sub

    Public Sub AbrirSinImpresora(dato_puerto As String, dato_comando As String)
        Dim serie As SerialPort = Nothing
        Try
            serie = My.Computer.Ports.OpenSerialPort(dato_puerto)
            ' CByte needs dato_comando to be a number from 0 to 255, or it throws into the general
            ' handler below.
            Dim senal() As Byte = New Byte() {CByte(dato_comando)}
            serie.Write(senal, 0, 1)
        Catch excepción As TimeoutException
            MsgBox("No hay respuesta de la tarjeta en abrir cajón desde el equipo. Revise conexiones")
        Catch excepcion1 As Exception

            MsgBox("CAJONMONEDAS: VERIFICAR CONEXION DE LA IMPRESORA FISCAL INTERFAZ SERIAL => ")
        Finally
            ' The port is closed whether the write succeeded or failed, as long as it was opened.
            If (Not (serie) Is Nothing) Then
                serie.Close()
            End If

        End Try
    End Sub
End Class
