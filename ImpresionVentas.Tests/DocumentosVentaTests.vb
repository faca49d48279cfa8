Imports System.Configuration
Imports System.IO

''' <summary>
''' The constructor empties the sales, document, product and configuration tables used here, and
''' turns ticketbai off with value 0. It then seeds sale 100 with two lines, historic order 200 with
''' one line, and document 300 with two lines in both DOC and LDOC, plus the two matching products.
''' </summary>
Public Class DocumentosVentaTests

    Sub New()
        ' The second Ventas row is keyed only by NumFactura 200 and holds the QR values that the
        ' recibo reads. LDOC is copied from DOC, so both tables hold the same two rows.
        Sql("DELETE FROM ticketbai_config", "INSERT INTO ticketbai_config VALUES (0)", "DELETE FROM ModoTicketbai",
            "DELETE FROM presupuesto_config", "DELETE FROM Ventas", "DELETE FROM LineasVentas",
            "DELETE FROM HistoricoPedidos", "DELETE FROM LineasHistoricoPedidos", "DELETE FROM DOC", "DELETE FROM LDOC",
            "DELETE FROM Productos", "DELETE FROM ListadosImpresion", "DELETE FROM Pagares", "DELETE FROM Tabla", "DELETE FROM CabeceraCaja", "DELETE FROM ClientesDireccionesAlternativas",
            "INSERT INTO presupuesto_config VALUES (NULL, NULL, 'Válido un mes')",
            "INSERT INTO Ventas (Venta, Fecha, TotalBase, TotalObservaciones, PorcentajeDto, NumeroVencimientos, NumeroDoc) " &
            "VALUES (100, '2026-12-01', 150, 181.5, 5, 0, 'D-7')",
            "INSERT INTO LineasVentas (Venta, TipoLinea, CodigoArticulo, Cantidad, PrecioUnitario, Dto, TotalLinea, TotalIva, TotalBase, " &
            "TipoIva, ImporteIva, idFactura, CuentaGasto) VALUES (100, 'P', 'ART-1', 2, 50, 0, 100, 121, 100, 21, 21, 1, 0), " &
            "(100, 'P', 'ART-2', 1, 50, 2.5, 50, 60.5, 50, 21, 10.5, 1, 0)",
            "INSERT INTO HistoricoPedidos (Venta, Fecha, TotalBase, TotalObservaciones, NumeroVencimientos) VALUES (200, '2026-12-02', 80, 96.8, 0)",
            "INSERT INTO LineasHistoricoPedidos (Venta, TipoLinea, CodigoArticulo, Cantidad, PrecioUnitario, Dto, TotalLinea, TotalIva, " &
            "TotalBase, TipoIva, ImporteIva, idFactura, CuentaGasto) VALUES (200, 'P', 'ART-9', 1, 80, 0, 80, 96.8, 80, 21, 16.8, 2, 0)",
            "INSERT INTO Ventas (NumFactura, tbai_qr, tbai_texto_impresion) VALUES (200, 'TBAI-200', 'https://tbai.example/200')",
            "INSERT INTO DOC (numeroDocumento, idProducto, codigoArticulo, descripcionArticulo, importeTotalBase, importeTotalSIN_REDONDEO, " &
            "importeLinea, importeLineaSIN_REDONDEO) VALUES (300, 1, 'BICI-1', 'Bicicleta', 100, 121, 121, 121), (300, 2, 'CASCO', 'Casco', 20, 24.2, 24.2, 24.2)",
            "INSERT INTO LDOC SELECT * FROM DOC",
            "INSERT INTO Productos VALUES (1, 'BICI-1', 21, 0), (2, 'CASCO', 21, 0)")
    End Sub

    ''' <summary>
    ''' Each case gives the sale type, number and size, then the embedded report expected and how
    ''' many rows carry Texto19. Number 5 has no seeded lines for abono, abonoTV or recogida, hence
    ''' 0 rows.
    ''' </summary>
    <Theory>
    <InlineData("presupuesto", 100, "A4", "InformeA4SubBaseIRPF.rdlc", 2)>
    <InlineData("recibo", 200, "", "InformeSubBase.rdlc", 1)>
    <InlineData("ticket", 300, "ticket", "InformeA4Horizontal.rdlc", 2)>
    <InlineData("TicketTV", 300, "", "InformeSubBase.rdlc", 2)>
    <InlineData("abono", 5, "", "Informe.rdlc", 0)>
    <InlineData("abonoTV", 5, "A4", "InformeA4.rdlc", 0)>
    <InlineData("recogida", 100, "A4", "InformeReciboPresupuestoA4.rdlc", 0)>
    Sub Informe_EligeElInformeYMuestraLasLineas(tipoVenta As String, numero As Long, tamaño As String, informe As String, filas As Integer)
        ' An empty file argument makes the report show in the viewer. TomarGrafico takes the
        ' viewer and closes it.
        Dim m As New MostrarReport(Bd(), tipoVenta, numero, "", tamaño)
        Dim f = TomarGrafico()
        Assert.Equal(informe, f.ReportViewer1.LocalReport.ReportEmbeddedResource)
        Assert.Equal(filas, f.tabla.Where(Function(d) d.Texto19 IsNot Nothing).Count())
    End Sub

    <Fact>
    Sub ProteccionDatos_SigueLaFilaDeRGPD()
        ' camposolo 'FT' makes the notice show and 'PR' hides it. With both rows present, the text
        ' comes from the FT row. The table is emptied at the end because this class's constructor
        ' does not clear it.
        Sql("DELETE FROM RGPD_informacion_base", "INSERT INTO RGPD_informacion_base VALUES ('FT', 'Sus datos se tratan según el RGPD')")
        Assert.True(New GenerarListado(Bd()).MuestraProteccionDatos)
        Sql("UPDATE RGPD_informacion_base SET camposolo = 'PR'")
        Assert.False(New GenerarListado(Bd()).MuestraProteccionDatos)
        Sql("DELETE FROM RGPD_informacion_base",
            "INSERT INTO RGPD_informacion_base VALUES ('PR', 'Aviso de promociones'), ('FT', 'Sus datos se tratan según el RGPD')")
        Assert.Equal("Sus datos se tratan según el RGPD", New GenerarListado(Bd()).ObtenerTextoProteccionDatos())
        Sql("DELETE FROM RGPD_informacion_base")
    End Sub

    <Fact>
    Sub Ticket_CabeceraConLaDireccionAlternativaDelCliente()
        ' The CabeceraCaja total, 145.2, equals the two DOC lines added together, 121 + 24.2.
        Sql("INSERT INTO CabeceraCaja (numeroDocumento, idCliente, tipoVenta, fechaVenta, IRPF, importeTotal, Factura, nombreCliente) " &
            "VALUES (300, 5, 0, '2026-12-15', 0, 145.2, 1, 'Mostrador')",
            "INSERT INTO ClientesDireccionesAlternativas (idCliente, direccionCliente, telefonoCliente) VALUES (5, 'Calle Mayor 3', '600111222')")
        Dim m As New MostrarReport(Bd(), "ticket", 300, "", "ticket")
        Dim fila = TomarGrafico().tabla.First(Function(d) d.Texto19 IsNot Nothing)
        ' Address and phone come from the client's ClientesDireccionesAlternativas row. Factura =
        ' 1 yields the "Num Factura N " label.
        Assert.Equal("Calle Mayor 3", fila.Texto11)
        Assert.Equal("600111222", fila.Texto8)
        Assert.Equal(145.2, fila.Numerico11)
        Assert.Equal("Num Factura N ", fila.Texto21)
    End Sub

    <Fact>
    Sub Presupuesto_TotalesDescuentoYObservaciones()
        ' Calling GenerarListado directly checks the rows without opening a viewer.
        Dim l As New GenerarListado(Bd()) With {.NumeroVentaImprimir = 100}
        l.CrearListadoPresupuesto()
        Assert.Equal({"ART-1", "ART-2"}, l.listaResultado.Select(Function(d) d.Texto19))
        Dim fila = l.listaResultado(1)
        ' Numerico7 is TotalBase 150, Numerico8 is TotalObservaciones 181.5, and Numerico9 is
        ' their sum, 331.5. The 5% discount gives the "Descuento" label, zero due dates give
        ' "Contado", and Memo1 is the validity text from presupuesto_config.
        Assert.Equal(150, fila.Numerico7)
        Assert.Equal(181.5, fila.Numerico8)
        Assert.Equal(331.5, fila.Numerico9)
        Assert.Equal(5, fila.Numerico20)
        Assert.Equal("Descuento", fila.Texto21)
        Assert.Equal("Contado", fila.Texto8)
        Assert.Equal("Válido un mes", fila.Memo1)
        Assert.Equal(2, l.listaSubInforme.Count)
        Assert.True(l.TieneIRPF)
    End Sub

    <Fact>
    Sub Presupuesto_FacturaReducidaCuentaDelClienteYDatosDeEnvio()
        ' tbConfiguraciones is cleared right after the listing is built, so its coUsarDatosEnvio =
        ' 0 row never reaches other tests.
        Sql("UPDATE Ventas SET NumeroVencimientos = 1, CodigoCCCliente = 'CC-42', FacturaReducida = 1 WHERE Venta = 100", "UPDATE LineasVentas SET IdFacturaVenta = 0",
            "DELETE FROM tbConfiguraciones", "INSERT INTO tbConfiguraciones (coUsarDatosEnvio) VALUES (0)")
        Dim l As New GenerarListado(Bd()) With {.NumeroVentaImprimir = 100}
        l.CrearListadoPresupuesto()
        Sql("DELETE FROM tbConfiguraciones")
        ' One due date with a reduced invoice gives "A.". The client's account appears, and
        ' Texto12 is empty because shipping data is turned off.
        Assert.Equal("A.", l.listaResultado(0).Texto31)
        Assert.Equal("CC-42", l.listaResultado(0).Texto45)
        Assert.Equal("", l.listaResultado(0).Texto12)
    End Sub

    <Fact>
    Sub Recibo_ConTicketBaiAnyadeSufijoYCodigoQR()
        ' With ticketbai enabled and mode 2, the recibo switches to the TicketBai sub-base report.
        ' Texto32 takes the invoice's tbai_qr value.
        Sql("UPDATE ticketbai_config SET activado = 1", "INSERT INTO ModoTicketbai VALUES (2)")
        Dim m As New MostrarReport(Bd(), "recibo", 200)
        Dim f = TomarGrafico()
        Assert.Equal("InformeTicketBaiSubBaseTicketBai.rdlc", f.ReportViewer1.LocalReport.ReportEmbeddedResource)
        Dim fila = Assert.Single(f.tabla)
        Assert.Equal("TBAI-200", fila.Texto32)
        ' Texto33 is set only once the QR image has been saved.
        Assert.Equal(Application.StartupPath & "\ArchivosAdjuntos\QR.png", fila.Texto33)
    End Sub

    <Fact>
    Sub Recibo_PagadoConPagaresMarcaLaFactura()
        ' The two promissory notes total 60 + 36.8 = 96.8, which is the order's
        ' TotalObservaciones. That leaves nothing pending, and the order is marked PAGADO.
        Sql("UPDATE HistoricoPedidos SET Numfactura = 200", "INSERT INTO Pagares (NumFactura, VentaActual, Fecha, Importe, NumeroPagare) " &
            "VALUES (200, 'False', '2026-12-03', 60, 'PG-1'), (200, 'False', '2026-12-20', 36.8, 'PG-2')")
        Dim pdf = Path.Combine(Path.GetTempPath(), "recibo200.pdf")
        Dim m As New MostrarReport(Bd(), "recibo", 200, pdf, "")
        Dim texto = File.ReadAllText(pdf)
        ' Numerico6 and Numerico9 are 80 + 96.8 = 176.8. Interpolating the number formats it with
        ' the current culture, matching the decimal separator written to the file.
        For Each v In {"Numerico5=80;", $"Numerico6={176.8};", $"Numerico9={176.8};", "Pendiente: 0"}
            Assert.Contains(v, texto)
        Next
        Assert.Equal("PAGADO", Bd().ConsultaBD_DataTable("SELECT TxtPagare FROM HistoricoPedidos WHERE Venta = 200").Rows(0)(0))
    End Sub

    <Fact>
    Sub Boleta_LeeLasColumnasPorSuNombreYSumaLasLineas()
        Sql("DELETE FROM Boletas", "DELETE FROM Articulos", "DELETE FROM FacturasClientes", "INSERT INTO Articulos VALUES (1, 'EUR'), (2, 'EUR')",
            "INSERT INTO FacturasClientes VALUES (0, 0, '2026-12-07', NULL, NULL)",
            "INSERT INTO Boletas (Numero_E, Numero_FL, id_Articulo, Unidades, Importe, IvaP, Recargo, Numero_Factura, Importe_A_Cuenta_A, " &
            "Cambio, Observaciones_L, Observaciones_Temporada, Observaciones_en_locales, FechaOperacion, Concepto, Exento) VALUES " &
            "('Silla roble', 40, 1, 2, 100, 21, 0, 0, 0, 0, 0, 0, 0, '2026-12-07', 'Silla', 'False'), " &
            "('Silla roble', 40, 1, 1, 30, 21, 0, 0, 0, 0, 0, 0, 0, '2026-12-07', 'Silla', 'False'), " &
            "('Mesa pino', 40, 2, 1, 50, 21, 0, 0, 0, 0, 0, 0, 0, '2026-12-07', 'Mesa', 'True')")
        Dim pdf = Path.Combine(Path.GetTempPath(), "boleta40.pdf")
        Dim m As New MostrarReport(Bd(), "boleta", 40, pdf, "")
        ' One row per sale line, each with its own amounts; the totals add all three.
        Dim filas = File.ReadAllText(pdf).Split({"Texto1=Numero cliente"}, StringSplitOptions.None)
        Assert.Equal(4, filas.Length)
        ' The 100 line has IVA 21 and total 121. Numerico7 totals all three lines: 121 + 36.3 +
        ' 60.5 = 217.8. Numerico9 adds the bases: 100 + 30 + 50 = 180.
        For Each v In {"Texto8=Contado;", "Numerico2=2;", "Numerico4=21;", "Numerico6=121;", $"Numerico7={217.8};", "Numerico9=180;"}
            Assert.Contains(v, filas.Single(Function(f) f.Contains("Texto19=Silla roble;") AndAlso f.Contains("Numerico3=100;")))
        Next
        ' Mesa pino is flagged exempt yet still shows IVA 10.5 on its 50, for a total of 60.5.
        For Each v In {"Numerico3=50;", $"Numerico4={10.5};", $"Numerico6={60.5};", $"Numerico7={217.8};"}
            Assert.Contains(v, filas.Single(Function(f) f.Contains("Texto19=Mesa pino;")))
        Next
        Assert.Contains("1 Mesa Uds:-1", filas.Last())
        ' A first line whose Numero_E is "SI" takes the rows that are not exempt.
        Sql("UPDATE Boletas SET Numero_E = 'SI' WHERE Numero_FL = 40")
        m = New MostrarReport(Bd(), "boleta", 40, pdf, "")
        ' The two non-exempt Silla rows hold 2 + 1 units, giving "Silla Uds:-3".
        Assert.Contains("Silla Uds:-3", File.ReadAllText(pdf))

        ' An invoiced boleta, here with no deposit, reads the company and shipping columns of its invoice query.
        Sql("INSERT INTO FacturasClientes VALUES (9, 9, '2026-12-08', NULL, NULL)",
            "INSERT INTO Boletas (Numero_E, Numero_FL, id_Articulo, Unidades, Importe, IvaP, Recargo, Numero_Factura, Importe_A_Cuenta_A, " &
            "Cambio, Observaciones_L, Observaciones, idEmpresa, nombre_Via_Envio, Nombre_Envio, Numero_Envio, poblacion_Envio, Notas) VALUES " &
            "('B-9', 41, 1, 1, 20, 21, 0, 9, NULL, 0, 0, 0, 3, 'Calle', 'Ana Ruiz', '12', 'Soria', 'Por la tarde')")
        ' Boleta 41 points to invoice 9, whose query supplies idEmpresa 3 and the shipping street
        ' type, name and town.
        m = New MostrarReport(Bd(), "boleta", 41, pdf, "")
        Dim factura = File.ReadAllText(pdf)
        For Each v In {"Texto10=3;", "Texto12=Calle;", "Texto13=Ana Ruiz;", "Texto15=Soria;"}
            Assert.Contains(v, factura)
        Next

        ' With a client set, the invoice query filters both joined tables by that client.
        Sql("UPDATE Boletas SET id_Cliente = 4, id_Tienda = 2", "UPDATE FacturasClientes SET id_Cliente = 4, id_Tienda = 2")
        ' A separate connection lets the client filter be set without changing the shared Bd()
        ' connection, and the test closes it at the end.
        Dim cliente = ConexionBD.ConexionBD.AbrirConexion()
        cliente.idCliente = 4
        cliente.tienda = 2
        m = New MostrarReport(cliente, "boleta", 41, pdf, "")
        Assert.Contains("Texto13=Ana Ruiz;", File.ReadAllText(pdf))
        cliente.conexion.Close()
    End Sub

    <Fact>
    Sub TallerVentas_LineasEnlazadasConPrecioCantidadYDescuento()
        ' Sale 601 lines link to invoice 600 through FraEnlazada.
        Sql("INSERT INTO ListadosImpresion (NumeroVenta, NumeroFactura, `pvp mano obra`, Texto15, importe, `IVA % Manoobra`, `% IVA Piezas`, " &
            "`% IVA Pintura`, PVP_Mano, IVAManoObra, Fecha) VALUES (600, 600, '45', 'Cambio de aceite', 60, 21, 21, 21, 50, 10.5, '2026-12-08'), " &
            "(600, 600, '30', 'Filtro de aire', 36.3, 21, 21, 21, 30, 6.3, '2026-12-08')",
            "INSERT INTO ListadosImpresion (NumeroVenta, FraEnlazada, importe, precio, cantidad, dto_imp) VALUES (601, 600, 48, 12, 4, 0), (601, 600, 18, 20, 1, 2)",
            "INSERT INTO Tabla VALUES (600, NULL, NULL), (601, NULL, NULL)")
        Dim taller As New ConexionBD.ConexionBD
        ' The connection is never opened here. ConexionBD.Comando opens a closed connection before
        ' each statement.
        taller.conexion = New MySqlConnector.MySqlConnection(ConfigurationManager.ConnectionStrings("ConexionBD").ConnectionString & ";Application Name=TALLER")
        Dim pdf = Path.Combine(Path.GetTempPath(), "ventas600.pdf")
        Dim m As New MostrarReport(taller, "ventas", 600, pdf, "")
        Dim texto = File.ReadAllText(pdf)
        ' The labour line gives 50 + 10.5 = 60.5, and the IVA totals 10.5 + 6.3 = 16.8. The bases
        ' total 50 + 30 = 80. The linked lines carry price, quantity and discount: 12 × 4 and 20 ×
        ' 1 with discount 2.
        For Each v In {"Numerico2=60;", $"Numerico6={60.5};", $"Numerico2={36.3};", $"Numerico7={16.8};", "Numerico9=80;", "Numerico2=12; Numerico3=4;",
                       "Numerico1=18; Numerico2=20; Numerico3=1; Numerico4=2;"}
            Assert.Contains(v, texto)
        Next
        ' With a client set, the sale's rows of that client are read.
        Sql("UPDATE ListadosImpresion SET idcliente = 3 WHERE NumeroVenta = 600")
        ' The rows are updated to client 3 before idCliente is set, so the filtered read still
        ' finds sale 600.
        taller.idCliente = 3
        m = New MostrarReport(taller, "ventas", 600, pdf, "")
        Assert.Contains("Texto19=Cambio de aceite", File.ReadAllText(pdf))
        taller.conexion.Close()
    End Sub

    <Fact>
    Sub Taller_PresupuestoYAlbaranUsanLosConstructoresDeTaller()
        Sql("INSERT INTO ListadosImpresion (NumeroVenta, NumeroFactura, `pvp mano obra`, Texto15, importe, `IVA % Manoobra`, " &
            "`% IVA Piezas`, `% IVA Pintura`, PVP_Mano, IVAManoObra, Fecha) VALUES (500, 500, '45', 'Cambio de aceite', 60, 21, 21, 21, 50, 10.5, '2026-12-03')")
        Dim taller As New ConexionBD.ConexionBD
        taller.conexion = New MySqlConnector.MySqlConnection(ConfigurationManager.ConnectionStrings("ConexionBD").ConnectionString & ";Application Name=TALLER")
        Dim m As New MostrarReport(taller, "presupuesto", 100, "", "A4")
        ' The same presupuesto 100 in A4 gives InformeA4.rdlc on this connection, whereas the
        ' shared connection gives InformeA4SubBaseIRPF.rdlc.
        Assert.Equal("InformeA4.rdlc", TomarGrafico().ReportViewer1.LocalReport.ReportEmbeddedResource)
        m = New MostrarReport(taller, "ventas", 500)
        Dim fila = Assert.Single(TomarGrafico().tabla)
        Assert.Equal("Cambio de aceite", fila.Texto19)
        Assert.Equal(60.5, fila.Numerico6)
        taller.conexion.Close()
    End Sub

    <Fact>
    Sub Albaran_ElConstructorConsultaLaVentaDelNumeroDado()
        Sql("INSERT INTO Ventas (NumeroVenta, numcliente, codigo, BaseImponible, IVA, Importe, totalSinIVA) VALUES (5, 'C-1', 'ART-1', 100, 21, 121, 100)")
        ' Once its query has found sale 5, the builder stops at its hidden column name (dr1("")), which
        ' ends the process: the job runs in the example's own process.
        Dim ejemplo As New ProcessStartInfo("mono", "Ejemplo.exe albaran 5 """" " & Path.Combine(Path.GetTempPath(), "albaran5.pdf")) With {
            .WorkingDirectory = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../Ejemplo/bin/Release/net48"),
            .UseShellExecute = False, .RedirectStandardError = True}
        Using p = Process.Start(ejemplo)
            Dim errores = p.StandardError.ReadToEnd()
            ' ConexionBD.Rechazada writes the caller's statement, the bare "5", even though
            ' Comando sent it as SELECT * FROM 5.
            Assert.Matches("SQL rechazada: .* \| 5\n", errores)
            Assert.Contains("Column '' does not belong to table ventas", errores)
        End Using
    End Sub

    <Fact>
    Sub Abono_AmbasFormasConYSinPdf()
        Dim pdf = Path.Combine(Path.GetTempPath(), "abono5.pdf")
        Dim a As New MostrarReportAbono(Bd(), 5, Point.Empty, New Size(200, 50), pdf, "rPrint")
        ' With a PDF path and "rPrint", the file names the RptFactura_1_3 report.
        Assert.Contains("Rdlc/RptFactura_1_3.rdlc", File.ReadAllText(pdf))
        ' The overload with a leading True and no file shows RptFactura.rdlc in the viewer.
        a = New MostrarReportAbono(True, Bd(), 5, Point.Empty, New Size(200, 50))
        Assert.Equal("Rdlc/RptFactura.rdlc", TomarGrafico().ReportViewer1.LocalReport.ReportEmbeddedResource)
    End Sub
End Class
