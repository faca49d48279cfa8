''' <summary>
''' Checks the report builders and GenerarListado against a test database. Each test empties or
''' seeds the tables it reads with SQL text and then builds an object over Bd(). For the report
''' builders, it takes the report form from TomarGrafico and checks which embedded report was loaded
''' and what its tabla rows hold. The GenerarListado tests check that the constructor keeps
''' ticketbai_config at exactly one row, and that traducirTexto both returns texts and records the
''' ones it does not know.
''' </summary>
Public Class InformesTests

    <Fact>
    Sub Descuento_MuestraUnaFilaConCodigoFechaYValor()
        ' No table is seeded here, because the code, date and amount passed in come back as
        ' Texto10, Fecha1 and Numerico1 of the single row.
        Dim m As New MostrarDescuento(Bd(), "D000001535N", #12/5/2015#, 50)
        Dim f = TomarGrafico()
        Assert.Equal("Rdlc/RptDescuento.rdlc", f.ReportViewer1.LocalReport.ReportEmbeddedResource)
        Dim fila = Assert.Single(f.tabla)
        Assert.Equal("D000001535N", fila.Texto10)
        Assert.Equal(#12/5/2015#, fila.Fecha1)
        Assert.Equal(50.0, fila.Numerico1)
    End Sub

    <Fact>
    Sub Contrato_MuestraLaOrganizacionDelCodigo()
        Sql("DELETE FROM OrganizacionPrincipal",
            "INSERT INTO OrganizacionPrincipal (Cod_emp, Nombre_comercial, direccion, CP, Localidad, Nif, logo, pais, provincia) " &
            "VALUES (12, 'Talleres Norte SL', 'Calle Mayor 1', '28001', 'Madrid', 'B12345678', 'logo.png', 'España', 'Madrid')")
        Dim m As New MostrarContrato(Bd(), 12)
        Dim f = TomarGrafico()
        Assert.Equal("Rdlc/RptContratoConfidencialTorbedor.rdlc", f.ReportViewer1.LocalReport.ReportEmbeddedResource)
        Dim fila = Assert.Single(f.tabla)
        Assert.Equal("Talleres Norte SL", fila.Texto1)
        Assert.Equal("Calle Mayor 1", fila.Texto9)
        Assert.Equal("B12345678", fila.Texto12)
        ' The row's name and NIF each appear in two fields, so both pairs are checked.
        Assert.Equal("Talleres Norte SL", fila.Texto35)
        Assert.Equal("B12345678", fila.Texto33)
    End Sub

    <Fact>
    Sub Contrato_SinFilaDaUnInformeVacio()
        Sql("DELETE FROM OrganizacionPrincipal")
        ' With the table emptied, code 99 matches no row. The report is still chosen and loaded,
        ' here the one for the "rPrint" argument, and tabla stays empty.
        Dim m As New MostrarContrato(Bd(), 99, "rPrint")
        Dim f = TomarGrafico()
        Assert.Equal("Rdlc/RptContratoConfidencial.rdlc", f.ReportViewer1.LocalReport.ReportEmbeddedResource)
        Assert.Empty(f.tabla)
    End Sub

    <Fact>
    Sub Sobre_MuestraLaFilaDelCliente()
        Sql("DELETE FROM BILLETEROHOTEL",
            "INSERT INTO BILLETEROHOTEL (ME, NOMBRE, RUA, CODPOSTAL, POBLACION, CODPAIS, PAIS, PROVINCIA) " &
            "VALUES (7, 'Ana Pérez', 'Rua Nova 3', '15001', 'A Coruña', 'ES', 'España', 'A Coruña')")
        Dim m As New MostrarSobre(Bd(), 7)
        Dim f = TomarGrafico()
        Assert.Equal("ImpresionVentas.RepSobre.rdlc", f.ReportViewer1.LocalReport.ReportEmbeddedResource)
        Dim fila = Assert.Single(f.tabla)
        Assert.Equal("Ana Pérez", fila.Texto8)
        Assert.Equal("15001", fila.Texto10)
        Assert.Equal("España", fila.Texto13)
    End Sub

    <Fact>
    Sub GenerarListado_InsertaTicketbaiConfigCuandoEstaVacia()
        Sql("DELETE FROM ticketbai_config")
        Dim l As New GenerarListado(Bd())
        ' An empty ticketbai_config gets one row with activado off. Building again after switching
        ' it on finds that row and adds none, so the count stays at 1.
        Assert.False(l.TicketbaiActivado)
        Assert.Equal(1, Bd().ConsultaBD_DataTable("select * from ticketbai_config").Rows.Count)
        Sql("UPDATE ticketbai_config SET activado = 1")
        Assert.True(New GenerarListado(Bd()).TicketbaiActivado)
        Assert.Equal(1, Bd().ConsultaBD_DataTable("select * from ticketbai_config").Rows.Count)
    End Sub

    <Fact>
    Sub TraducirTexto_AnyadeLoDesconocidoYDevuelveLaTraduccion()
        Sql("DELETE FROM tbTraducciones", "INSERT INTO tbTraducciones VALUES (7, 'Total', 'Total EUR')")
        Dim l As New GenerarListado(Bd())
        Assert.Equal("Total EUR", l.traducirTexto(Bd(), "Total"))
        ' An unknown text comes back unchanged and is stored with the next id, 7 + 1 = 8, and a
        ' null translation. The apostrophe must be doubled in the query to find it.
        Assert.Equal("Cliente's", l.traducirTexto(Bd(), "Cliente's"))
        Dim t = Bd().ConsultaBD_DataTable("SELECT IdTraduccion, Traduccion FROM tbTraducciones WHERE Original = 'Cliente''s'")
        Assert.Equal(8, CInt(t.Rows(0)("IdTraduccion")))
        Assert.True(IsDBNull(t.Rows(0)("Traduccion")))
        ' An underscore is no wildcard: "Otros_Datos:" is not "Otros Datos:", and is added.
        Sql("INSERT INTO tbTraducciones VALUES (20, 'Otros Datos:', 'Other data:')")
        Assert.Equal("Otros_Datos:", l.traducirTexto(Bd(), "Otros_Datos:"))
        Assert.Equal(1, Bd().ConsultaBD_DataTable("SELECT * FROM tbTraducciones WHERE Original = 'Otros_Datos:'").Rows.Count)
    End Sub
End Class
