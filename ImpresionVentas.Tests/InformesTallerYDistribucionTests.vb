Imports System.IO

Public Class InformesTallerYDistribucionTests

    Sub New()
        Sql("DELETE FROM NotasEntrega", "DELETE FROM LineasNotasEntrega", "DELETE FROM LineasNotasEntregaHistorico",
            "DELETE FROM configuracionticket", "DELETE FROM Empresa", "DELETE FROM LineasVentas",
            "INSERT INTO NotasEntrega (idVenta, porcentajeIRPF, fecha) VALUES (600, 15, '2026-12-04')",
            "INSERT INTO LineasNotasEntrega (idVenta, linea, idMaterial, unidades, medidaVenta, medidas_ancho, medidas_ancho_cm, " &
            "medidas_largo, precio_sin_iva, precio_kilo_sin_iva, importeIVALinea, porcentajeIGIC, idFormaVenta) VALUES " &
            "(600, '1', 'MAT-1', 2, 100, 1, 10, 21, 50, 50, 21, 7, 1), (600, '2', 'MAT-2', 1, 50, 1, 5, 10.5, 50, 50, 10.5, 7, 1)",
            "INSERT INTO LineasNotasEntregaHistorico SELECT * FROM LineasNotasEntrega")
    End Sub

    <Theory>
    <InlineData("PR", "A4", "ImpresionVentas.RepPresupuesto_A4.rdlc")>
    <InlineData("PD", "", ".rdlc")>
    <InlineData("PD", "A5H", "_A5H.rdlc")>
    Sub Distribucion_EligeElInforme(tipo As String, tamaño As String, informe As String)
        Dim m As New MostrarReportDistribucion(Bd(), tipo, 10, "", tamaño, 3, 2)
        Assert.Equal(informe, TomarGrafico().ReportViewer1.LocalReport.ReportEmbeddedResource)
    End Sub

    <Theory>
    <InlineData("NE", "A4", "ImpresionVentas.RepNotaEntrega_A4.rdlc", 0)>
    <InlineData("AV", "", "ImpresionVentas.RepNotaEntrega.rdlc", 181.5)>
    <InlineData("", "", "ImpresionVentas.RepAlbaran.rdlc", 0)>
    <InlineData("A5H", "A5H", "_A5H.rdlc", 181.5)>
    Sub NotaEntrega_LineasTotalesEInforme(tipo As String, tamaño As String, informe As String, total As Double)
        Dim m As New MostrarReportNotaEntrega(Bd(), tipo, 600, "", tamaño)
        Dim f = TomarGrafico()
        Assert.Equal(informe, f.ReportViewer1.LocalReport.ReportEmbeddedResource)
        Assert.Equal({"MAT-1", "MAT-2"}, f.tabla.Select(Function(d) d.Texto19))
        ' Budgets read the history header, which has no row here, so they carry no totals.
        Assert.Equal(total, f.tabla(0).Numerico7)
        Dim impuesto = Assert.Single(f.desgloseImpuestos)
        Assert.Equal(150, impuesto.Numerico3)
    End Sub

    <Fact>
    Sub Talleres_OrdenDeTrabajoConPieDeListados()
        Sql("INSERT INTO Empresa (EMP_OBSERVACIONES) VALUES ('Garantía de 3 meses')")
        Dim m As New MostrarReportTalleres(Bd(), "PR", 800, "", "A4", 2)
        Dim f = TomarGrafico()
        Assert.Equal("ImpresionVentas.RepOrdenTrabajo_A4.rdlc", f.ReportViewer1.LocalReport.ReportEmbeddedResource)
        Assert.Equal("Garantía de 3 meses", f.Observaciones(0).Texto1)
        Assert.Equal("GRACIAS POR SU VISITA", f.Observaciones(1).Texto2)
    End Sub

    <Fact>
    Sub Vale_ListaLosProductosDeLaVentaEnPdf()
        Sql("INSERT INTO LineasVentas (Venta, CodigoArticulo, Cantidad) VALUES (700, 'ART-V', 3)")
        Dim pdf = Path.Combine(Path.GetTempPath(), "vale700.pdf")
        Dim m As New MostrarReportValeDescuento(Bd(), "", 700, 55, 10, "2027-01-31", 30, pdf)
        Dim texto = File.ReadAllText(pdf)
        Assert.Contains("ImpresionVentas.RepValeDescuento.rdlc", texto)
        Assert.Contains("Texto1=3 x ART-V", texto)
    End Sub
End Class
