Public Class DisenoTicketTests

    Private ReadOnly ut As New Utilidades.Utilidades1(Bd().conexion, "PC1", "TPV", "", "")

    Sub New()
        Sql("DELETE FROM Empresas", "DELETE FROM Empresa", "DELETE FROM config_TPV_pcs", "DELETE FROM Impresoras", "DELETE FROM Impresora",
            "DELETE FROM ParametrosPV", "DELETE FROM tbDiseñoTicket", "DELETE FROM tbNumLineas", "DELETE FROM RGPD_informacion_base",
            "INSERT INTO Empresas (NombreEmpresa, DireccionEmpresa, PoblacionEmpresa, CifEmpresa, NumeroLineas) VALUES ('BICIS SOL', 'C/ Mayor 5', 'Madrid', 'B11111111', 3)",
            "INSERT INTO Empresa (ct_datos_0, ct_datos_1, ct_datos_3, ct_datos_4) VALUES ('BICIS SOL', 'B11111111', 'C/ Mayor 5', 'Madrid')",
            "INSERT INTO config_TPV_pcs (disco, Terminal, idProceso) VALUES ('PC1TPV', 'T1', 'TICKETS')",
            "INSERT INTO Impresoras (NombreImpresora, terminal, sTipoImpresora, NumCaracteres) VALUES ('TPV', 'T1', 'TICKETS', 40)",
            "INSERT INTO Impresora (Impresora, NumLineasMaxTicket, Caracteres, Tamano) VALUES ('TPV', 30, 40, '80mm')")
    End Sub

    <Fact>
    Sub SelDisTicket_ModosYAperturaDelDisenador()
        Dim f = frmSelDisTicket.Instance(Bd(), ut)
        f.Show()
        Assert.Equal(Color.Yellow, Control(Of Button)(f, "btnModo3").BackColor)
        Pulsar(f, "btnModo1")
        Assert.Equal(Color.Yellow, Control(Of Button)(f, "btnModo1").BackColor)
        Assert.Equal(Color.White, Control(Of Button)(f, "btnModo3").BackColor)
        Invocar(f, "Button2_Click", f, EventArgs.Empty)
        Dim disenador = Application.OpenForms.OfType(Of frm_DisTicketOnOff)().Single()
        disenador.Close()
        f.Close()
    End Sub

    <Fact>
    Sub DisTicket_VistaPreviaGuardarEImprimirPrueba()
        Dim f = frm_DisTicketOnOff.Instance(Bd(), ut)
        f.Show()
        ' The switches of the company data that the database holds are on, and the preview shows it.
        Assert.Equal({"BICIS SOL", "C/ Mayor 5", "Madrid", "B11111111"},
                     Enumerable.Range(1, 4).Select(Function(i) Control(Of TextBox)(f, "txtLinea_" & i).Text))
        Assert.False(Control(Of TextBox)(f, "txtLinea_5").Visible)
        Assert.Equal("40", Control(Of Label)(f, "lblNumCaracteres").Text)
        Dim nombre = Control(Of btnOnOff)(f, "btnOnOffNombre")
        nombre.Controls.OfType(Of CheckBox)().Single().Checked = True
        Assert.Equal(HorizontalAlignment.Center, Control(Of TextBox)(f, "txtLinea_1").TextAlign)
        Invocar(nombre, "lblValor_Click", nombre, EventArgs.Empty)
        Assert.False(nombre.Valor)
        Assert.Equal("C/ Mayor 5", Control(Of TextBox)(f, "txtLinea_1").Text)

        AceptarMensaje()
        Dim texto = ImpresionTests.TextoImpreso(Sub() Pulsar(f, "cmdImprimirPrueba"))
        Dim diseno = Bd().ConsultaBD_DataTable("SELECT CamposTickets FROM tbDiseñoTicket ORDER BY NumLinea")
        Assert.Equal({"C/ Mayor 5", "Madrid", "B11111111"}, diseno.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r(0))))
        Assert.Contains("C/ Mayor 5", texto)
        Assert.DoesNotContain("BICIS SOL", texto)

        Invocar(f, "Button1_Click", f, EventArgs.Empty)
        Dim proteccion = Application.OpenForms.OfType(Of frmProteccionDatos)().Single()
        proteccion.Controls.Find("txtTexto", True)(0).Text = "Sus datos se tratan según el RGPD."
        Pulsar(proteccion, "cmdGuardar")
        Assert.Equal("Sus datos se tratan según el RGPD.", Bd().ConsultaBD_DataTable("SELECT tex_info_cabecera FROM RGPD_informacion_base").Rows(0)(0))
        f.Close()
    End Sub

    <Fact>
    Sub DisTicket_SinImpresoraLaPruebaDeCaracteresAvisa()
        Sql("DELETE FROM Impresoras")
        Dim f As New frm_DisTicketOnOff(Bd(), New Utilidades.Utilidades1(Bd().conexion, "OTRO", "PC", "", ""))
        f.Show()
        Invocar(f, "PictureBox5_Click", f, EventArgs.Empty)
        Dim avisos = Application.OpenForms.OfType(Of frmAvisoImpresora)().ToList()
        Assert.Single(avisos)
        avisos(0).Close()
        f.Close()
    End Sub

    <Theory>
    <InlineData(40, True)>
    <InlineData(31, False)>
    Sub DisenoTicket_CargaEmpresaEImpresoraYPrecioUnitarioDesde32(caracteres As Integer, precioUnitario As Boolean)
        Sql("UPDATE Impresora SET Caracteres = " & caracteres)
        Dim f = frm_DiseñoTicket.Instance(Bd(), ut)
        f.Show()
        Assert.Equal("BICIS SOL", Control(Of TextBox)(f, "lbl_datos_0").Text)
        Assert.Equal(CStr(caracteres), Control(Of TextBox)(f, "txtCaracteres").Text)
        Assert.Equal(precioUnitario, Control(Of CheckBox)(f, "chkMostrarPUnit").Checked)
        Assert.False(Control(Of Panel)(f, "frAvisoImpresora").Visible)
        Invocar(f, "cmd_Salir_Click", f, EventArgs.Empty)
    End Sub

    <Fact>
    Sub DisenoTicket_CampoEnLineaGuardarYPrueba()
        Dim f = frm_DiseñoTicket.Instance(Bd(), ut)
        f.Show()
        Dim campo = Control(Of TextBox)(f, "lbl_datos_0")
        Dim linea = Control(Of TextBox)(f, "ct_datos_2")
        Invocar(f, "lbl_datos_3_Click", campo, EventArgs.Empty)
        Invocar(f, "ct_datos_Click", linea, EventArgs.Empty)
        Assert.Equal("BICIS SOL", linea.Text)
        Control(Of Label)(f, "lblNumLineas").Text = "12"
        Pulsar(f, "cmdGuardarDiseño")
        Dim diseno = Bd().ConsultaBD_DataTable("SELECT NumLinea, CamposTickets FROM tbDiseñoTicket ORDER BY NumLinea")
        Assert.Equal(21, diseno.Rows.Count)
        Assert.Equal("BICIS SOL", diseno.Rows(2)("CamposTickets"))
        Assert.Equal(12, CInt(Bd().ConsultaBD_DataTable("SELECT NumLineas FROM tbNumLineas").Rows(0)(0)))
        Assert.Contains("BICIS SOL", ImpresionTests.TextoImpreso(Sub() Pulsar(f, "cmdPrueba")))
        ' Salir is hidden while the saved notice shows.
        Invocar(f, "cmd_Salir_Click", f, EventArgs.Empty)
    End Sub

    <Fact>
    Sub DisenoTicket_SinImpresoraElAvisoAbreImpresoras()
        Sql("DELETE FROM Impresora")
        Dim f = frm_DiseñoTicket.Instance(Bd(), ut)
        f.Show()
        Assert.True(Control(Of Panel)(f, "frAvisoImpresora").Visible)
        AlAbrir(Of frm_Impresoras)(Sub(d) d.Close())
        Pulsar(f, "Button2")
        Assert.True(f.IsDisposed)
    End Sub
End Class
