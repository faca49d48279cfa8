''' <summary>
''' The host program's part: opens the connection and starts the job named on the command line,
''' then runs the message loop until the job's last form closes.
''' </summary>
Module Programa
    ''' <summary>
    ''' Each entry starts with the job name that Main's Select Case matches, and the usage text
    ''' lists them one per line. Angle brackets mark the arguments that job reads as required,
    ''' square brackets those it can go without.
    ''' </summary>
    Private ReadOnly Trabajos As String() = {
        "descuento <codigo> <fecha aaaa-mm-dd> <valor>",
        "contrato <codcliente> [tamaño]",
        "sobre <codcliente>",
        "ticketpantalla <texto> [codigoBarras [color]]",
        "informe <tipoVenta> <numero> [tamaño] [archivo.pdf] [muestraPagos]",
        "albaran <numeroAbono> [tamaño] [archivo.pdf] [devolucion]",
        "abono <numeroAbono> [tamaño] [archivo.pdf] [devolucion]",
        "distribucion <PR|PD> <numero> [tamaño] [archivo.pdf] [codPadre] [indiceOT]",
        "notaentrega <NE|AV|AB|A5H||AE> <numero> [tamaño] [archivo.pdf]",
        "talleres PR <numero> [tamaño] [archivo.pdf] [seccion]",
        "vale <numero> <numvale> <descuento> <fechaHasta> <minProximaCompra> [tamaño] [archivo.pdf]",
        "cajon <impresora> <secuencia> <puerto>",
        "cajonserie <puerto> <comando>",
        "configurapapel <impresora> [corte [puerto]]",
        "impresoras [disco proc]",
        "altaimpresoras [disco proc]",
        "avisoimpresora [disco proc]",
        "seldisticket [disco proc]",
        "disticket [disco proc]",
        "disenoticket [disco proc]",
        "confcajetin [disco proc]",
        "ticketregalo <numVenta> [cerrada] [boleta]",
        "pruebasabonos"}

    Sub Main(args As String())
        ' With no arguments only the usage is printed, so no database connection is opened.
        If args.Length = 0 Then
            Console.WriteLine("Ejemplo.exe <trabajo> [argumentos]" & vbLf & "  " & String.Join(vbLf & "  ", Trabajos))
            Return
        End If
        Dim bd As ConexionBD.ConexionBD = ConexionBD.ConexionBD.AbrirConexion()
        ' Padding to eight entries lets every case read a(1) to a(7) without bounds checks, and an
        ' argument left out reads as "". For example, "sobre 42" gives a = {"sobre", "42", "", "",
        ' "", "", "", ""}. Longer command lines are kept whole, and a(0) is still the job name.
        Dim a As New List(Of String)(args)
        Do While a.Count < 8
            a.Add("")
        Loop
        ' Built once from the first two arguments, which the printer jobs take as "disco proc".
        ' ticketregalo builds its own with empty values because its a(1) is a sale number.
        Dim ut As New Utilidades.Utilidades1(bd.conexion, a(1), a(2), "", Application.StartupPath)
        ' The job name is lowercased, so "Informe" and "INFORME" run the same case.
        Select Case args(0).ToLower()
            Case "descuento"
                ' The invariant culture makes the aaaa-mm-dd date parse the same on any machine
                ' locale. A malformed date or a non-numeric value throws here.
                Dim m As New MostrarDescuento(bd, a(1), Date.Parse(a(2), Globalization.CultureInfo.InvariantCulture), CInt(a(3)))
            Case "contrato"
                Dim m As New MostrarContrato(bd, CLng(a(1)), a(2))
            Case "sobre"
                Dim m As New MostrarSobre(bd, CLng(a(1)))
            Case "ticketpantalla"
                ' args.Length counts only the words actually typed, so a fourth word means a
                ' colour name was given.
                If args.Length > 3 Then
                    Call New frmTicketPantalla(a(1), a(2), Color.FromName(a(3))).Show()
                Else
                    Call New frmTicketPantalla(a(1), a(2)).Show()
                End If
            Case "informe"
                ' The constructor takes the PDF path a(4) before the size a(3), the reverse of the
                ' command-line order. Any non-empty fifth argument turns on muestraPagos.
                Dim m As New MostrarReport(bd, a(1), CLng(a(2)), a(4), a(3), a(5) <> "")
            Case "albaran"
                ' Any non-empty devolucion argument picks the overload with a leading True; the
                ' same rule holds for abono.
                If a(5) <> "" Then
                    Dim m As New MostrarReportAlbaran(True, bd, CLng(a(1)), Point.Empty, New Size(200, 50), a(3), a(2))
                Else
                    Dim m As New MostrarReportAlbaran(bd, CLng(a(1)), Point.Empty, New Size(200, 50), a(3), a(2))
                End If
            Case "abono"
                If a(5) <> "" Then
                    Dim m As New MostrarReportAbono(True, bd, CLng(a(1)), Point.Empty, New Size(200, 50), a(3), a(2))
                Else
                    Dim m As New MostrarReportAbono(bd, CLng(a(1)), Point.Empty, New Size(200, 50), a(3), a(2))
                End If
            Case "distribucion"
                ' An empty codPadre or indiceOT becomes -1. Val reads only a leading number, so
                ' "7x" gives 7 and "x" gives 0. For example, "distribucion PR 12" passes -1 for
                ' both.
                Dim m As New MostrarReportDistribucion(bd, a(1), CLng(a(2)), a(4), a(3), CInt(Val(IIf(a(5) = "", -1, a(5)))), CLng(Val(IIf(a(6) = "", -1, a(6)))))
            Case "notaentrega"
                Dim m As New MostrarReportNotaEntrega(bd, a(1), CLng(a(2)), a(4), a(3))
            Case "talleres"
                Dim m As New MostrarReportTalleres(bd, a(1), CLng(a(2)), a(4), a(3), CInt(Val(IIf(a(5) = "", -1, a(5)))))
            Case "vale"
                ' descuento and minProximaCompra go through Val, so text that does not parse
                ' becomes 0. The file a(7) comes before the size a(6).
                Dim m As New MostrarReportValeDescuento(bd, "", CLng(a(1)), CLng(a(2)), Val(a(3)), a(4), Val(a(5)), a(7), a(6))
            Case "cajon"
                Call New CajonMonedas().Abrir(a(1), a(2), a(3))
            Case "cajonserie"
                Call New CajonMonedas().AbrirSinImpresora(a(1), a(2))
            Case "configurapapel"
                ' When a corte value is given, the paper is cut at once and no window opens.
                ' Otherwise the form opens with only the printer set.
                If a(2) <> "" Then
                    Call New frmConfiguraPapel().CortarTicket(a(1), a(2), a(3))
                Else
                    Call New frmConfiguraPapel With {.impresora = a(1)}.Show()
                End If
            Case "impresoras"
                ' These jobs open modal dialogs, so Main waits here until they close. The
                ' following jobs use Show and return at once.
                frm_Impresoras.Instance(bd, a(1), a(2)).ShowDialog()
            Case "altaimpresoras"
                frmAltaImpresoras.Instance(bd, a(1), a(2)).ShowDialog()
            Case "avisoimpresora"
                frmAvisoImpresora.Instance(bd, ut).ShowDialog()
            Case "seldisticket"
                frmSelDisTicket.Instance(bd, ut).Show()
            Case "disticket"
                frm_DisTicketOnOff.Instance(bd, ut).Show()
            Case "disenoticket"
                frm_DiseñoTicket.Instance(bd, ut).Show()
            Case "confcajetin"
                frm_ConfCajetin.Instance(bd, ut).Show()
            Case "ticketregalo"
                ' Any non-empty second or third argument sets the cerrada or boleta flag.
                Dim f As New frmTicketRegalo(bd, New Utilidades.Utilidades1(bd.conexion, "", "", "", Application.StartupPath), New Size(800, 600), Point.Empty, CLng(a(1)), a(2) <> "", a(3) <> "")
                f.ShowDialog()
            Case "pruebasabonos"
                Call New frmPruebasAbonos().Show()
            Case Else
                ' An unknown job returns before the message loop, so no form is waited on.
                Console.Error.WriteLine("Trabajo desconocido: " & args(0))
                Return
        End Select
        ' Show returns immediately, so this loop keeps the modeless forms alive by pumping
        ' messages until none is visible. Sleep(20) stops the loop from spinning. A job that
        ' leaves no visible form ends the program right here.
        Do While Application.OpenForms.Cast(Of Form)().Any(Function(f) f.Visible)
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub
End Module
