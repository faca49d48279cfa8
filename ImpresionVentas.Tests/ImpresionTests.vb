Imports System.IO

Public Class ImpresionTests

    ''' <summary>
    ''' Path of the file that the TPV queue writes to. The folder comes from IMPRESORAS_DIR when it
    ''' is set, else /tmp/impresoras. Every helper and printing test here truncates and reads this
    ''' one file, so two printing tests run at once would mix their output.
    ''' </summary>
    Private Shared ReadOnly Cola As String = Path.Combine(If(Environment.GetEnvironmentVariable("IMPRESORAS_DIR"), "/tmp/impresoras"), "TPV.prn")

    ''' <summary>Empties the queue's file, then returns what the next jobs append to it.</summary>
    Friend Shared Function Impreso(trabajo As Action, Optional bytes As Integer = 1) As Byte()
        ' Truncating first means the returned bytes hold only this job's output and not an earlier
        ' test's.
        File.WriteAllBytes(Cola, New Byte() {})
        trabajo()
        Dim espera = Date.Now.AddSeconds(20)
        ' Polls every 100 ms until at least the requested number of bytes has arrived or 20 s
        ' pass. On timeout it still returns whatever is there, so a failed assertion shows the
        ' partial output. With the default of 1, any output ends the wait.
        Do While New FileInfo(Cola).Length < bytes AndAlso Date.Now < espera
            Threading.Thread.Sleep(100)
        Loop
        ' The extra 300 ms lets a job that writes in several pieces finish after the minimum
        ' length is reached.
        Threading.Thread.Sleep(300)
        Return File.ReadAllBytes(Cola)
    End Function

    ''' <summary>The text that a PostScript job puts on paper.</summary>
    Friend Shared Function TextoImpreso(trabajo As Action) As String
        ' Waits for at least 100 bytes before Ghostscript's txtwrite device turns the queued job
        ' into plain text on standard output.
        Impreso(trabajo, 100)
        Dim gs As New ProcessStartInfo("gs", "-q -dNOPAUSE -dBATCH -sDEVICE=txtwrite -sOutputFile=- """ & Cola & """")
        gs.UseShellExecute = False
        gs.RedirectStandardOutput = True
        Using p = Process.Start(gs)
            ' Standard output is read to the end before WaitForExit, so the child cannot block on
            ' a full pipe while the test waits for it.
            Dim texto = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Return texto
        End Using
    End Function

    <Fact>
    Sub Cajon_EnviaLaSecuenciaEnCrudoALaImpresoraOAlPuerto()
        ' The same five bytes reach the queue whether the sequence is one semicolon-separated
        ' string or separate fields.
        Assert.Equal(New Byte() {27, 112, 0, 25, 250}, Impreso(Sub() Call New CajonMonedas().Abrir("TPV", "27;112;0;25;250", "USB"), 5))
        Assert.Equal(New Byte() {27, 112, 48, 55, 121}, Impreso(Sub() Call New CajonMonedas().Abrir("TPV", "COM1", "27", "112", "48", "55", "121"), 5))

        Dim puerto = Path.Combine(Path.GetTempPath(), "puerto-cajon")
        File.Delete(puerto)
        ' The installation's folder, which holds sp.bat.
        Environment.CurrentDirectory = Path.GetDirectoryName(New Uri(GetType(CajonMonedas).Assembly.CodeBase).LocalPath)
        ' Here the port argument is a file path, and the test then waits up to 10 s for that file
        ' to be created.
        Call New CajonMonedas().Abrir("TPV", "27;112;0;25;250", puerto)
        Dim espera = Date.Now.AddSeconds(10)
        Do While Not File.Exists(puerto) AndAlso Date.Now < espera
            Threading.Thread.Sleep(100)
        Loop
        ' The final 300 ms lets the writer finish after the file first appears. The expected
        ' content is the five bytes followed by 13 and 10.
        Threading.Thread.Sleep(300)
        ' Written in the single-byte encoding that the test command gives Mono, as on Windows.
        Assert.Equal(New Byte() {27, 112, 0, 25, 250, 13, 10}, File.ReadAllBytes(puerto))
    End Sub

    <Theory>
    <InlineData("27;112;0;25", New Byte() {27, 112, 0, 25, 0})>
    <InlineData("27", New Byte() {27, 0, 0, 0, 0})>
    <InlineData("27;112;0;25;250;99", New Byte() {27, 112, 0, 25, 250})>
    Sub Cajon_CadaCampoPresenteSeEnviaYLosQueFaltanSonCero(secuencia As String, bytes As Byte())
        ' Every case sends exactly five bytes: "27;112;0;25" gains a trailing 0, "27" gains four
        ' zeros, and the sixth field of "27;112;0;25;250;99" is dropped.
        Assert.Equal(bytes, Impreso(Sub() Call New CajonMonedas().Abrir("TPV", secuencia, "USB"), 5))
    End Sub

    ''' <summary>The serial stand-in's port, and the bytes that the job writes to it.</summary>
    Friend Shared ReadOnly PuertoSerie As String = Path.Combine(If(Environment.GetEnvironmentVariable("SERIE_DIR"), "/tmp/serie"), "cajon")

    Friend Shared Function LeidoDelPuerto(trabajo As Action) As Byte()
        ' Reads one byte from PuertoSerie with "-lado" appended, under timeout, so the reader
        ' gives up after 5 s if nothing arrives.
        Dim lector As New ProcessStartInfo("timeout", "5 head -c 1 " & PuertoSerie & "-lado")
        lector.UseShellExecute = False
        lector.RedirectStandardOutput = True
        Using p = Process.Start(lector)
            ' The 300 ms pause gives the reader time to open the port before the job writes, so
            ' the byte is not lost.
            Threading.Thread.Sleep(300)
            trabajo()
            Dim leido As New MemoryStream
            ' The copy ends when head has read its one byte or timeout stops it, so an empty array
            ' means nothing was written within 5 s.
            p.StandardOutput.BaseStream.CopyTo(leido)
            p.WaitForExit()
            Return leido.ToArray()
        End Using
    End Function

    <Fact>
    Sub Cajon_SinImpresoraEscribeElByteEnElPuertoSerie()
        ' The command "7" arrives as the single byte 7.
        Assert.Equal(New Byte() {7}, LeidoDelPuerto(Sub() Call New CajonMonedas().AbrirSinImpresora(PuertoSerie, "7")))
        ' A command that is not a byte shows the code's own message and writes nothing.
        AceptarMensaje()
        Assert.Empty(LeidoDelPuerto(Sub() Call New CajonMonedas().AbrirSinImpresora(PuertoSerie, "abrir")))
    End Sub

    <Fact>
    Sub ConfiguraPapel_ListaPapelesImprimePruebaYCorta()
        Using f As New frmConfiguraPapel With {.impresora = "TPV"}
            f.Show()
            Dim papeles = CType(f.Controls.Find("comboPaperSize", True)(0), ComboBox)
            ' The list holds the printer's sizes, with A4 among them, and ends with the extra "70
            ' mm" entry.
            Assert.Contains(papeles.Items.Cast(Of Printing.PaperSize)(), Function(p) p.PaperName = "A4")
            Assert.Equal("70 mm", papeles.Items.Cast(Of Printing.PaperSize)().Last().PaperName)
            ' Button1 prints a test page whose text contains "Hola".
            Assert.Contains("Hola", TextoImpreso(Sub() CType(f.Controls.Find("Button1", True)(0), Button).PerformClick()))
            ' The extra entry prints on paper 70 mm wide.
            papeles.SelectedIndex = papeles.Items.Count - 1
            ' The same button, pressed after selecting the last entry, prints PostScript whose
            ' %%DocumentMedia line starts with 70x.
            Assert.Contains("%%DocumentMedia: 70x", Text.Encoding.ASCII.GetString(Impreso(Sub() Pulsar(f, "Button1"), 100)))
            ' CortarTicket takes its sequence separated by "|". Like the drawer, it pads the
            ' sequence to five bytes with zeros.
            Assert.Equal(New Byte() {29, 86, 1, 0, 0}, Impreso(Sub() f.CortarTicket("TPV", "29|86|1", ""), 5))
        End Using
    End Sub

    <Fact>
    Sub Imprimir_ImprimeElDisenoElRegaloYLosCaracteres()
        Sql("DELETE FROM tbDiseñoTicket", "INSERT INTO tbDiseñoTicket VALUES (0, 'TIENDA DE PRUEBA'), (1, 'DatosArticulos')")
        Dim imp As New Imprimir(Bd(), 38)
        ' The expected "36" is two below the 38 passed to the constructor, and tbDiseñoTicket
        ' holds two design rows.
        Assert.Equal("36", imp.numLineasDisponibles())
        Dim texto = TextoImpreso(Sub() imp.ImprimirTicket("TPV", 6, -1, "", "", "", "", False, False, False))
        Assert.Contains("TIENDA", texto)
        ' The ticket shows "TIENDA" but never "TIENDA DE" together, whereas Imprimir below prints
        ' the whole line.
        Assert.DoesNotContain("TIENDA DE", texto)
        texto = TextoImpreso(Sub() imp.ImprimirTicketRegalo("TPV", 38, 4647, New List(Of String) From {"Camiseta azul", "Gorra"}, "", "Gracias", True))
        Assert.Contains("TICKET REGALO", texto)
        Assert.Contains("Camiseta azul", texto)
        Assert.Contains("Gorra", texto)
        ' Sale 4647, passed with True as the last argument, is printed as "4647 (sin cerrar)".
        Assert.Contains("4647 (sin cerrar)", texto)
        ' The character chart prints rows that begin with a code number, such as 064 followed by
        ' the sixteen characters from @ to O.
        Assert.Contains("064 @ABCDEFGHIJKLMNO", TextoImpreso(Sub() imp.ImprimirCaracteresImpresora("TPV", "", "", "", "")))
        Assert.Contains("TIENDA DE PRUEBA", TextoImpreso(Sub() imp.Imprimir("TPV", 0, "1", -1, "", "0", "0", Nothing)))
    End Sub
End Class
