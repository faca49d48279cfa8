''' <summary>
''' Checks the ticket-layout forms, namely the mode selector, the on/off designer and the line
''' designer, against a freshly seeded database. The constructor clears the layout, printer, company
''' and data-protection tables. It then seeds one company with its parameter lines, plus terminal T1
''' with a 40-character TICKETS printer named TPV and a 30-line limit. Each test opens a form,
''' drives controls found by name through the Comun helpers, and checks what reaches tbDiseñoTicket,
''' tbNumLineas, RGPD_informacion_base or the printed text. AceptarMensaje or AlAbrir is always
''' armed before the click that opens a message box or dialog, because those block in their own
''' loop.
''' </summary>
Public Class DisenoTicketTests

    ''' <summary>
    ''' config_TPV_pcs maps 'PC1TPV', these two values joined together, to terminal T1.
    ''' </summary>
    Private ReadOnly ut As New Utilidades.Utilidades1(Bd().conexion, "PC1", "TPV", "", "")

    Sub New()
        Sql("DELETE FROM Empresa", "DELETE FROM config_TPV_pcs", "DELETE FROM Impresoras", "DELETE FROM Impresora", "DELETE FROM ConfiguracionPV",
            "DELETE FROM ParametrosPV", "DELETE FROM tbDiseñoTicket", "DELETE FROM tbNumLineas", "DELETE FROM RGPD_informacion_base",
            "INSERT INTO ParametrosPV (Linea1, Linea2, Linea3, Linea4, NumeroLineas) VALUES ('BICIS SOL', 'C/ Mayor 5', 'Madrid', 'B11111111', '3')",
            "INSERT INTO Empresa (ct_datos_0, ct_datos_1, ct_datos_3, ct_datos_4) VALUES ('BICIS SOL', 'B11111111', 'C/ Mayor 5', 'Madrid')",
            "INSERT INTO config_TPV_pcs (disco, Terminal, idProceso) VALUES ('PC1TPV', 'T1', 'TICKETS')",
            "INSERT INTO Impresoras (NombreImpresora, terminal, sTipoImpresora, NumCaracteres) VALUES ('TPV', 'T1', 'TICKETS', 40)",
            "INSERT INTO Impresora (Impresora, NumLineasMaxTicket, Caracteres, Tamano) VALUES ('TPV', 30, 40, '80mm')")
    End Sub

    <Fact>
    Sub SelDisTicket_ModosYAperturaDelDisenador()
        Dim f = frmSelDisTicket.Instance(Bd(), ut)
        f.Show()
        ' Mode 3 starts highlighted. Clicking mode 1 moves the yellow highlight and turns mode 3
        ' back to white.
        Assert.Equal(Color.Yellow, Control(Of Button)(f, "btnModo3").BackColor)
        Pulsar(f, "btnModo1")
        Assert.Equal(Color.Yellow, Control(Of Button)(f, "btnModo1").BackColor)
        Assert.Equal(Color.White, Control(Of Button)(f, "btnModo3").BackColor)
        Invocar(f, "Button2_Click", f, EventArgs.Empty)
        ' Single fails if the click opened no designer or more than one.
        Dim disenador = Application.OpenForms.OfType(Of frm_DisTicketOnOff)().Single()
        disenador.Close()
        f.Close()
    End Sub

    <Fact>
    Sub DisTicket_ReabreLoGuardadoCentraAlImprimirYVistaPrevia()
        ' With ParametrosPV empty, the designer starts with no preset lines.
        Sql("DELETE FROM ParametrosPV")
        Dim f = frm_DisTicketOnOff.Instance(Bd(), ut)
        f.Show()
        ' lblValor_Click switches each line on and makes txtEditar edit it. The text typed there
        ' becomes that line's text.
        For Each nombre In {"btnOnOffNombre", "btnOnOffDireccion"}
            Dim boton = Control(Of btnOnOff)(f, nombre)
            Invocar(boton, "lblValor_Click", boton, EventArgs.Empty)
            Control(Of TextBox)(f, "txtEditar").Text = If(nombre = "btnOnOffNombre", "BICIS SOL", "C/ Mayor 5")
        Next
        ' Ticking the checkbox inside a switch centres the matching txtLinea box.
        Control(Of btnOnOff)(f, "btnOnOffNombre").Controls.OfType(Of CheckBox)().Single().Checked = True
        Assert.Equal(HorizontalAlignment.Center, Control(Of TextBox)(f, "txtLinea_1").TextAlign)
        Control(Of TextBox)(f, "txtNomTicket").Text = "Factura"
        Assert.Equal("Factura", Control(Of TextBox)(f, "lbl_txtNomTicket").Text)

        ' The test print shows a message box, so AceptarMensaje must be armed first.
        AceptarMensaje()
        Dim lineas = ImpresionTests.TextoImpreso(Sub() Pulsar(f, "cmdImprimirPrueba")).Split({vbLf}, StringSplitOptions.RemoveEmptyEntries)
        ' The title comes first. The centred company line loses its marker when printed and is
        ' padded, so it starts more than ten columns further right than the left-aligned address
        ' line.
        Assert.Equal("Factura", lineas(0).Trim())
        Dim centrada = lineas.Single(Function(l) l.Contains("BICIS SOL"))
        Assert.DoesNotContain("<C>", centrada)
        Assert.True(centrada.IndexOf("BICIS SOL") > lineas.Single(Function(l) l.Contains("C/ Mayor 5")).IndexOf("C/ Mayor 5") + 10)
        f.Close()

        Dim g As New frm_DisTicketOnOff(Bd(), ut)
        g.Show()
        ' A new form reads back what the first one stored: name and address on, population off,
        ' plus both texts and the title.
        Assert.True(Control(Of btnOnOff)(g, "btnOnOffNombre").Valor)
        Assert.True(Control(Of btnOnOff)(g, "btnOnOffDireccion").Valor)
        Assert.False(Control(Of btnOnOff)(g, "btnOnOffPoblacion").Valor)
        Assert.Equal({"BICIS SOL", "C/ Mayor 5"}, {Control(Of TextBox)(g, "txtLinea_1").Text, Control(Of TextBox)(g, "txtLinea_2").Text})
        Assert.Equal("Factura", Control(Of TextBox)(g, "txtNomTicket").Text)
        ' The centred line reopens with its box ticked and keeps its marker through another save.
        Assert.True(Control(Of btnOnOff)(g, "btnOnOffNombre").Controls.OfType(Of CheckBox)().Single().Checked)
        Assert.False(Control(Of btnOnOff)(g, "btnOnOffDireccion").Controls.OfType(Of CheckBox)().Single().Checked)
        AceptarMensaje()
        Pulsar(g, "cmdGuardarDiseño")
        ' The centring marker "<C>" stays on the stored text and is removed only when printing.
        Assert.Equal({"BICIS SOL<C>", "C/ Mayor 5"}, Bd().ConsultaBD_DataTable("SELECT CamposTickets FROM tbDiseñoTicket WHERE CamposTickets <> '' ORDER BY NumLinea").Rows.Cast(Of DataRow)().Select(Function(r) r(0)))

        ' Button1_Click opens the data-protection editor. Its cmdGuardar writes the text to
        ' tex_info_cabecera.
        Invocar(g, "Button1_Click", g, EventArgs.Empty)
        Dim proteccion = Application.OpenForms.OfType(Of frmProteccionDatos)().Single()
        proteccion.Controls.Find("txtTexto", True)(0).Text = "Sus datos se tratan según el RGPD."
        Pulsar(proteccion, "cmdGuardar")
        Assert.Equal("Sus datos se tratan según el RGPD.", Bd().ConsultaBD_DataTable("SELECT tex_info_cabecera FROM RGPD_informacion_base").Rows(0)(0))
        g.Close()
    End Sub

    <Fact>
    Sub DisTicket_ReabreLosInterruptoresDeCodigoDeBarrasYProteccion()
        ' ConfiguracionPV value 'SI' rows switch the barcode and data-protection toggles on as the
        ' form loads.
        Sql("INSERT INTO ConfiguracionPV VALUES ('CODIGO_BARRAS', 'SI'), ('PROTECCION_DATOS', 'SI')")
        Dim f As New frm_DisTicketOnOff(Bd(), ut)
        f.Show()
        Assert.True(Control(Of btnOnOff)(f, "btnOnOffCodBarras").Valor)
        Assert.True(Control(Of btnOnOff)(f, "BtnOnOffProteccionDeDatos").Valor)
        f.Close()
    End Sub

    <Fact>
    Sub DisTicket_UnaLineaVaciadaSeApagaTrasApagarOtra()
        Sql("DELETE FROM ParametrosPV")
        Dim f As New frm_DisTicketOnOff(Bd(), ut)
        f.Show()
        Dim nombre = Control(Of btnOnOff)(f, "btnOnOffNombre")
        Dim direccion = Control(Of btnOnOff)(f, "btnOnOffDireccion")
        Invocar(nombre, "lblValor_Click", nombre, EventArgs.Empty)
        ' The name line is emptied while it is being edited. Then the address switch is toggled on
        ' and off, and the name switch is clicked again, which must leave it off.
        Control(Of TextBox)(f, "txtEditar").Text = ""
        Invocar(direccion, "lblValor_Click", direccion, EventArgs.Empty)
        Invocar(direccion, "lblValor_Click", direccion, EventArgs.Empty)
        Invocar(nombre, "lblValor_Click", nombre, EventArgs.Empty)
        Assert.False(nombre.Valor)
        f.Close()
    End Sub

    <Fact>
    Sub DisTicket_SinImpresoraLaPruebaDeCaracteresAvisa()
        Sql("DELETE FROM Impresoras")
        ' There are no Impresoras rows, and the terminal values match no seeded configuration.
        Dim f As New frm_DisTicketOnOff(Bd(), New Utilidades.Utilidades1(Bd().conexion, "OTRO", "PC", "", ""))
        f.Show()
        Invocar(f, "PictureBox5_Click", f, EventArgs.Empty)
        ' Assert.Single fails if the click opened no warning or more than one.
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
        ' The Impresora row exists, so the missing-printer warning stays hidden.
        Assert.False(Control(Of Panel)(f, "frAvisoImpresora").Visible)
        Invocar(f, "cmd_Salir_Click", f, EventArgs.Empty)
    End Sub

    <Fact>
    Sub DisenoTicket_ImpresoraSinCaracteresNiCodigoDeBarrasAbre()
        Sql("UPDATE Impresora SET Caracteres = NULL, CodBarras = NULL")
        Dim f = frm_DiseñoTicket.Instance(Bd(), ut)
        f.Show()
        ' With Caracteres NULL, the box keeps its "Caracteres" placeholder. With CodBarras NULL,
        ' the barcode box is unticked. The line count still comes from NumLineasMaxTicket, which
        ' is 30.
        Assert.Equal("Caracteres", Control(Of TextBox)(f, "txtCaracteres").Text)
        Assert.False(Control(Of CheckBox)(f, "chkCodBarras").Checked)
        Assert.Equal("30", Control(Of Label)(f, "lblNumLineas").Text)
        Invocar(f, "cmd_Salir_Click", f, EventArgs.Empty)
    End Sub

    <Fact>
    Sub DisenoTicket_CampoEnLineaGuardarReabrirYPrueba()
        Dim f = frm_DiseñoTicket.Instance(Bd(), ut)
        f.Show()
        ' Every control the code uses has a place and a size inside its panel.
        Dim controles = f.Controls.Find("fr_cabecera", False)(0).Controls.Cast(Of Windows.Forms.Control)().ToList()
        Dim i = 0
        ' The list grows while it is walked by index, so each Panel's children are appended and
        ' visited too. This covers nested panels to any depth, which a For Each over a list being
        ' modified could not do.
        Do While i < controles.Count
            If TypeOf controles(i) Is Panel Then controles.AddRange(controles(i).Controls.Cast(Of Windows.Forms.Control)())
            i += 1
        Loop
        ' The control's name is passed as the failure message, so a failing assertion names the
        ' control that is out of place.
        Assert.All(controles, Sub(c) Assert.True(c.Width > 0 AndAlso c.Height > 0 AndAlso c.Parent.ClientRectangle.Contains(c.Bounds), c.Name))
        Assert.Equal("30", Control(Of Label)(f, "lblNumLineas").Text)

        Dim campo = Control(Of TextBox)(f, "lbl_datos_0")
        Dim linea = Control(Of TextBox)(f, "ct_datos_2")
        ' Clicking the field with lbl_datos_0 as sender selects the company name. Clicking line
        ' ct_datos_2 then writes that field into it.
        Invocar(f, "lbl_datos_3_Click", campo, EventArgs.Empty)
        Invocar(f, "ct_datos_Click", linea, EventArgs.Empty)
        Assert.Equal("BICIS SOL", linea.Text)
        Control(Of TextBox)(f, "ct_datos_3").Text = "Gracias por su visita"
        Pulsar(f, "cmdGuardarDiseño")
        Dim diseno = Bd().ConsultaBD_DataTable("SELECT NumLinea, CamposTickets FROM tbDiseñoTicket ORDER BY NumLinea")
        Assert.Equal(21, diseno.Rows.Count)
        Assert.Equal({"BICIS SOL", "Gracias por su visita"}, {diseno.Rows(2)("CamposTickets"), diseno.Rows(3)("CamposTickets")})
        Assert.Equal(30, CInt(Bd().ConsultaBD_DataTable("SELECT NumLineas FROM tbNumLineas").Rows(0)(0)))
        Assert.Contains("Gracias por su visita", ImpresionTests.TextoImpreso(Sub() Pulsar(f, "cmdPrueba")))
        Invocar(f, "cmd_Salir_Click", f, EventArgs.Empty)

        f = frm_DiseñoTicket.Instance(Bd(), ut)
        f.Show()
        Assert.Equal("BICIS SOL", Control(Of TextBox)(f, "ct_datos_2").Text)
        Assert.Equal("Gracias por su visita", Control(Of TextBox)(f, "ct_datos_3").Text)
        ' The label reads 28 here against 30 before, now that two lines hold text.
        Assert.Equal("28", Control(Of Label)(f, "lblNumLineas").Text)
        ' A line 16 over 250 characters goes on in rows that no other line holds.
        Control(Of TextBox)(f, "ct_datos_16").Text = New String("x"c, 600)
        Pulsar(f, "cmdGuardarDiseño")
        Dim filas = Bd().ConsultaBD_DataTable("SELECT NumLinea FROM tbDiseñoTicket").Rows.Cast(Of DataRow)().Select(Function(r) CInt(r(0))).ToList()
        ' A distinct count equal to the full count means no NumLinea was stored twice.
        Assert.Equal(filas.Distinct().Count(), filas.Count)
        Invocar(f, "cmd_Salir_Click", f, EventArgs.Empty)
    End Sub

    <Fact>
    Sub DisenoTicket_AceptarCaracteresDejaLasLineasYPredefinidoEscribeLaCabecera()
        Sql("DELETE FROM tbCopiaSeguridad", "DELETE FROM serverconfig",
            "INSERT INTO tbCopiaSeguridad VALUES ('BICIS SOL', 'Bicicletas', 'C/ Mayor 5', 'Madrid', '910000001', 'www.bicis.es')",
            "INSERT INTO tbDiseñoTicket VALUES (0, 'BICIS SOL'), (1, ''), (2, 'Gracias')")
        Dim f = frm_DiseñoTicket.Instance(Bd(), ut)
        f.Show()
        Control(Of TextBox)(f, "txtCaracteres").Text = "32"
        ' Applying 32 characters keeps the three stored lines, both on screen and in
        ' tbDiseñoTicket.
        Pulsar(f, "cmdAceptarCaracteres")
        Assert.Equal({"BICIS SOL", "", "Gracias"}, Enumerable.Range(0, 3).Select(Function(i) Control(Of TextBox)(f, "ct_datos_" & i).Text))
        Assert.Equal(3, Bd().ConsultaBD_DataTable("SELECT NumLinea FROM tbDiseñoTicket WHERE NumLinea < 3").Rows.Count)

        Pulsar(f, "Button1")
        Pulsar(f, "cmdPredefinido")
        Assert.Equal("C/ Mayor 5 Madrid", Control(Of TextBox)(f, "ct_datos_2").Text)
        Assert.Equal("DatosArticulos", Control(Of TextBox)(f, "ct_datos_5").Text)
        Invocar(f, "cmd_Salir_Click", f, EventArgs.Empty)
    End Sub

    <Fact>
    Sub DisenoTicket_SinImpresoraElAvisoAbreImpresoras()
        Sql("DELETE FROM Impresora")
        Dim f = frm_DiseñoTicket.Instance(Bd(), ut)
        f.Show()
        ' With no Impresora row, the warning panel shows, and typed lines are not cut to any
        ' width.
        Assert.True(Control(Of Panel)(f, "frAvisoImpresora").Visible)
        ' With no printer the character limit is empty, and typing a line sets none.
        Control(Of TextBox)(f, "ct_datos_16").Text = "Gracias por su compra"
        Assert.Equal("Gracias por su compra", Control(Of TextBox)(f, "ct_datos_16").Text)
        ' Button2 opens frm_Impresoras modally, so AlAbrir is armed first to close it. Afterwards
        ' the designer itself must be disposed.
        AlAbrir(Of frm_Impresoras)(Sub(d) d.Close())
        Pulsar(f, "Button2")
        Assert.True(f.IsDisposed)
    End Sub
End Class
