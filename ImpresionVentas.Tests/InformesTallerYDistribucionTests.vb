Imports System.IO

Public Class InformesTallerYDistribucionTests

    ''' <summary>
    ''' Runs before each test. It clears the delivery-note, ticket, company and sale-line tables,
    ''' then seeds sale 600 with two lines, copies those lines into the history table and adds a
    ''' history header whose validity is "30 días".
    ''' </summary>
    Sub New()
        Sql("DELETE FROM NotasEntrega", "DELETE FROM NotasEntregaHistorico", "DELETE FROM LineasNotasEntrega", "DELETE FROM LineasNotasEntregaHistorico",
            "DELETE FROM configuracionticket", "DELETE FROM Empresa", "DELETE FROM LineasVentas",
            "INSERT INTO NotasEntrega (idVenta, porcentajeIRPF, fecha) VALUES (600, 15, '2026-12-04')",
            "INSERT INTO LineasNotasEntrega (idVenta, linea, idMaterial, unidades, medidaVenta, medidas_ancho, medidas_ancho_cm, " &
            "medidas_largo, precio_sin_iva, precio_kilo_sin_iva, importeIVALinea, porcentajeIGIC, idFormaVenta) VALUES " &
            "(600, '1', 'MAT-1', 2, 100, 1, 10, 21, 50, 50, 21, 7, 1), (600, '2', 'MAT-2', 1, 50, 1, 5, 10.5, 50, 50, 10.5, 7, 1)",
            "INSERT INTO LineasNotasEntregaHistorico SELECT * FROM LineasNotasEntrega",
            "INSERT INTO NotasEntregaHistorico (idVenta, fecha, validezPresupuesto) VALUES (600, '2026-12-04', '30 días')")
    End Sub

    <Theory>
    <InlineData("PR", "A4", "ImpresionVentas.RepPresupuesto_A4.rdlc")>
    <InlineData("PR", "A5H", "ImpresionVentas.RepPresupuesto_A5H.rdlc")>
    <InlineData("PD", "", ".rdlc")>
    <InlineData("PD", "A5H", "_A5H.rdlc")>
    Sub Distribucion_EligeElInforme(tipo As String, tamaño As String, informe As String)
        ' The chosen report depends on type and size. PR with A4 or A5H gets RepPresupuesto with
        ' that suffix, while PD yields just ".rdlc", or "_A5H.rdlc" when the size is A5H.
        Dim m As New MostrarReportDistribucion(Bd(), tipo, 10, "", tamaño, 3, 2)
        Assert.Equal(informe, TomarGrafico().ReportViewer1.LocalReport.ReportEmbeddedResource)
    End Sub

    <Theory>
    <InlineData("NE", "A4", "ImpresionVentas.RepNotaEntrega_A4.rdlc")>
    <InlineData("AV", "", "ImpresionVentas.RepNotaEntrega.rdlc")>
    <InlineData("", "", "ImpresionVentas.RepAlbaran.rdlc")>
    <InlineData("A5H", "A5H", "ImpresionVentas.RepNotaEntrega_A5H.rdlc")>
    Sub NotaEntrega_LineasTotalesEInforme(tipo As String, tamaño As String, informe As String)
        ' NE with A4 picks RepNotaEntrega_A4, AV with no size picks RepNotaEntrega, an empty type
        ' picks RepAlbaran, and A5H as both type and size picks RepNotaEntrega_A5H.
        Dim m As New MostrarReportNotaEntrega(Bd(), tipo, 600, "", tamaño)
        Dim f = TomarGrafico()
        Assert.Equal(informe, f.ReportViewer1.LocalReport.ReportEmbeddedResource)
        ' Texto19 carries each line's idMaterial in line order.
        Assert.Equal({"MAT-1", "MAT-2"}, f.tabla.Select(Function(d) d.Texto19))
        ' 181.5 is the two lines' bases, 2 × 50 + 1 × 50 = 150, plus their importeIVALinea of 21 +
        ' 10.5.
        Assert.Equal(181.5, f.tabla(0).Numerico7)
        Dim impuesto = Assert.Single(f.desgloseImpuestos)
        ' Both lines have porcentajeIGIC 7, and a single tax row is expected, with Numerico3 equal
        ' to the summed base of 150.
        Assert.Equal(150, impuesto.Numerico3)
    End Sub

    <Fact>
    Sub NotaEntregaAlbaranYRecibo_SinLineasNoSeRompen()
        ' Both builds must return without throwing and leave listaResultado empty. The first uses
        ' sale 600 from the constructor for the delivery-note listing. The second uses sale 999,
        ' which no table holds, for the quote listing.
        Dim l As New GenerarListado(Bd()) With {.NumeroVentaImprimir = 600}
        l.CrearListadoNotaEntregaAlbaran()
        Assert.Empty(l.listaResultado)
        l = New GenerarListado(Bd()) With {.NumeroVentaImprimir = 999, .esPresupuesto = False}
        l.CrearListadoPresupuesto()
        Assert.Empty(l.listaResultado)
    End Sub

    <Fact>
    Sub NotaEntrega_PresupuestoConValidezYFormaDePagoDeLaCabecera()
        ' Only the history header is updated, and row 1 of the report takes its validity, payment
        ' method and bank from that header.
        Sql("UPDATE NotasEntregaHistorico SET dctoPP_base = 150, formaPago = 'Transferencia', banco = 'Banco Norte'")
        Dim m As New MostrarReportNotaEntrega(Bd(), "AB", 600)
        Dim fila = TomarGrafico().tabla(1)
        ' The prefix " - Validez: " is put before the stored "30 días".
        Assert.Equal(" - Validez: 30 días", fila.Texto22)
        Assert.Equal("Transferencia", fila.Texto8)
        Assert.Equal("Banco Norte", fila.Texto9)
    End Sub

    <Fact>
    Sub Talleres_OrdenDeTrabajoConLineasTotalesYPie()
        ' Seeds sale 800 with two lines in Ventas1 and LineasPres1. It also seeds customers 5 and
        ' 7, each with its own chassis number and km, and one company remark.
        Sql("DELETE FROM Ventas1", "DELETE FROM LineasPres1", "DELETE FROM cdgCli",
            "INSERT INTO Ventas1 (NumVenta, CodCliente, CodGestion, NomArt, Fecha, precio, Total, BaseImpo, TotalImpuesto1, TotalImpuesto2, Seccion, " &
            "UnidadEntrada, Empleado) VALUES (800, 7, 'MO-1', 'Mano de obra', '2026-12-05', 40, 48.4, 40, 0, 8.4, 2, 'HORAS', 3), " &
            "(800, 7, 'REC-7', 'Filtro de aceite', '2026-12-05', 12.5, 30.25, 25, 0, 5.25, 2, 'UDS', 3)",
            "INSERT INTO LineasPres1 (NumVenta, NumLinea, Cantidad, precio, Total) VALUES (800, 2, 2, 12.5, 30.25), (800, 1, 1, 40, 48.4)",
            "INSERT INTO cdgCli (CodCliente, CobPortes, ImportePortesFijo, IdVehiculo, NumBastidor, Km) VALUES (5, 0, 0, 1, 'VIN-5', '900'), " &
            "(7, 0, 0, 1, 'VIN-7', '1200')",
            "INSERT INTO Empresa (EMP_OBSERVACIONES) VALUES ('Garantía de 3 meses')")
        Dim m As New MostrarReportTalleres(Bd(), "PR", 800, "", "A4", 2)
        Dim f = TomarGrafico()
        Assert.Equal("ImpresionVentas.RepOrdenTrabajo_A4.rdlc", f.ReportViewer1.LocalReport.ReportEmbeddedResource)
        Assert.Equal({48.4, 30.25}, f.tabla.Select(Function(d) d.Numerico3))
        ' Compared to 6 decimal places, so rounding in Double arithmetic does not fail the check.
        Assert.Equal(127.05, f.tabla(1).Numerico9, 6)
        ' The header is the sale's own customer, and its labels leave the header values in place.
        Assert.Equal({"VIN-7", "1200", "SIN DEFINIR"}, {f.tabla(1).Texto8, f.tabla(1).Texto45, f.tabla(1).Texto36})
        Assert.Equal({1.0, 2.0}, f.desgloseImpuestos.Select(Function(d) d.Numerico1))
        ' The company's EMP_OBSERVACIONES becomes the first remark. The second carries the fixed
        ' text "GRACIAS POR SU VISITA".
        Assert.Equal("Garantía de 3 meses", f.Observaciones(0).Texto1)
        Assert.Equal("GRACIAS POR SU VISITA", f.Observaciones(1).Texto2)
        ' Only the size changes, and A5H switches the report to RepOrdenTrabajo_A5H.
        m = New MostrarReportTalleres(Bd(), "PR", 800, "", "A5H", 2)
        Assert.Equal("ImpresionVentas.RepOrdenTrabajo_A5H.rdlc", TomarGrafico().ReportViewer1.LocalReport.ReportEmbeddedResource)
    End Sub

    <Fact>
    Sub OrdenTrabajo_VentaDeUnClienteConFacturaLineasYNotas()
        Sql("DELETE FROM Ventas1", "DELETE FROM LineasLC1", "DELETE FROM cdgCli",
            "INSERT INTO Ventas1 (NumVenta, CodCliente, Tienda, CodGestion, NomArt, NumSerieLc, Fecha, precio, Total, BaseImpo, TotalImpuesto1, " &
            "TotalImpuesto2, DocAsociado, Matricula, Seccion, UnidadEntrada, Empleado) VALUES " &
            "(810, 7, 2, 'LC-1', 'Revisión', '0', '2026-12-06', 40, 48.4, 40, 0, 8.4, 'F-12', '1234-ABC', 2, 'HORAS', 3)",
            "INSERT INTO LineasLC1 (NumVenta, NumLinea, Cantidad, precio, Total, Estado, CodCliente, Tienda, Fecha, Campos, TotalImpuesto2, descripcion) " &
            "VALUES (810, 1, 1, 40, 48.4, 0, 7, 2, '2026-12-06', 'Frenos', 8.4, 'pastillas')",
            "INSERT INTO cdgCli (CodCliente, Tienda, CobPortes, ImportePortesFijo, IdVehiculo) VALUES (7, 2, 0, 0, 0)")
        ' A separate connection is opened so that idCliente and tienda can be set to 7 and 2,
        ' matching the Ventas1, LineasLC1 and cdgCli rows. It is closed at the end of the test.
        Dim cliente = ConexionBD.ConexionBD.AbrirConexion()
        cliente.idCliente = 7
        cliente.tienda = 2
        Dim l As New GenerarListado(cliente) With {.NumeroVentaImprimir = 810, .esPresupuesto = False}
        l.CrearListadoOrdenTrabajo()
        ' The single row's Texto30 joins DocAsociado F-12 and Matricula 1234-ABC, followed by
        ' "<br>0".
        Assert.Equal("Factura: F-12  1234-ABC<br>0", Assert.Single(l.listaResultado).Texto30)
        Assert.Equal(48.4, Assert.Single(l.listaSubInforme).Numerico4)
        ' The expected remark joins Campos "Frenos", TotalImpuesto2 8.4 and descripcion
        ' "pastillas". The interpolation formats 8.4 with the current culture, and If(o.Texto1,
        ' "") keeps a remark without Texto1 from throwing.
        Assert.Contains(l.listaObservaciones, Function(o) If(o.Texto1, "").Contains($"Frenos<br> Por: {8.4} pastillas"))
        cliente.conexion.Close()
    End Sub

    <Fact>
    Sub Vale_ListaLosProductosDeLaVentaEnPdf()
        Sql("INSERT INTO LineasVentas (Venta, CodigoArticulo, Cantidad) VALUES (700, 'ART-V', 3)")
        Dim pdf = Path.Combine(Path.GetTempPath(), "vale700.pdf")
        ' The last argument is the PDF path. The report is written there before the test reads the
        ' file.
        Dim m As New MostrarReportValeDescuento(Bd(), "", 700, 55, 10, "2027-01-31", 30, pdf)
        Dim texto = File.ReadAllText(pdf)
        Assert.Contains("ImpresionVentas.RepValeDescuento.rdlc", texto)
        ' The PDF is read as plain text, and Cantidad 3 with CodigoArticulo ART-V must appear
        ' literally as "3 x ART-V" in Texto1.
        Assert.Contains("Texto1=3 x ART-V", texto)
    End Sub
End Class
