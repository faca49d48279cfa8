Imports System.IO

''' <summary>
''' Each test runs on a new instance, so the constructor below reseeds the tables before every test.
''' All tests share the single connection from Comun.Bd.
''' </summary>
Public Class CajonYRegaloTests

    ''' <summary>
    ''' The TERMINAL_ENLAZADO key 'PC1TPV' seeded below is these two values joined together, and it
    ''' links this terminal to T1.
    ''' </summary>
    Private ReadOnly ut As New Utilidades.Utilidades1(Bd().conexion, "PC1", "TPV", "", "")

    Sub New()
        ' The three tables are emptied, then T1 gets a partial-cut printer row so the cut-paper
        ' grid has data to show.
        Sql("DELETE FROM TERMINAL_ENLAZADO", "DELETE FROM Cajetin", "DELETE FROM impresoracorteparcial",
            "INSERT INTO TERMINAL_ENLAZADO VALUES ('PC1TPV', 'T1')",
            "INSERT INTO impresoracorteparcial VALUES ('T1', 'Usb', '29,86,0,0,0', '')")
    End Sub

    Private Shared Function Cajetin() As DataRow
        ' Rows(0) throws when the table is empty, so call this only after a row has been stored.
        Return Bd().ConsultaBD_DataTable("SELECT Puerto, Comando FROM Cajetin").Rows(0)
    End Function

    <Fact>
    Sub ConfCajetin_MarcaLaFilaPruebaLaSecuenciaYGuarda()
        ' A USB drawer whose stored sequence ends in 250. The form shows that last value in
        ' TextBox45 and marks the USB preset panel.
        Sql("INSERT INTO Cajetin VALUES (1, 'USB', '27,112,0,25,250', 'TPV')")
        Dim f = frm_ConfCajetin.Instance(Bd(), ut)
        f.Show()
        Assert.True(Control(Of RadioButton)(f, "opt_USB").Checked)
        Assert.Equal("250", Control(Of TextBox)(f, "TextBox45").Text)
        Assert.Equal(Color.Yellow, Control(Of Panel)(f, "Panel7").BackColor)
        Control(Of TextBox)(f, "TextBox45").Text = "200"
        ' Editing only the last value to 200 changes only the last byte sent. The same sequence is
        ' also saved back as comma-separated text.
        Dim bytes = ImpresionTests.Impreso(Sub() Pulsar(f, "Button9"), 5)
        Assert.Equal(New Byte() {27, 112, 0, 25, 200}, bytes)
        Assert.Equal("27,112,0,25,200", Cajetin()("Comando"))
        ' The saved sequence is the USB preset as edited, so its panel stays marked.
        Assert.Equal(Color.Yellow, Control(Of Panel)(f, "Panel7").BackColor)
        Assert.NotEqual(0, Control(Of DataGridView)(f, "grid_Otras").Rows.Count)
        Assert.NotEqual(0, Control(Of DataGridView)(f, "gridCortePapel").Rows.Count)
        ' Invocar calls the private handler through reflection, because the form exposes no public
        ' way to exit.
        Invocar(f, "cmd_Salir_Click", f, EventArgs.Empty)
    End Sub

    <Fact>
    Sub ConfCajetin_CorteDePapelEditarYGuardar()
        Sql("INSERT INTO Cajetin VALUES (1, 'USB', '', 'TPV')")
        Dim f As New frm_ConfCajetin(Bd(), ut)
        f.Show()
        ' The first click switches the form into edit mode and relabels the button Guardar. The
        ' second click saves and relabels it Editar.
        Pulsar(f, "Button11")
        Assert.Equal("Guardar", Control(Of Button)(f, "Button11").Text)
        ' Editar keeps the terminal's row, which Guardar updates.
        Assert.Equal(1, Bd().ConsultaBD_DataTable("SELECT * FROM impresoracorteparcial").Rows.Count)
        Dim valores = {"27", "109", "0", "0", "0"}
        ' The five values go into TextBox34 to TextBox38, one per index from 0 to 4. That makes
        ' TextBox35 the second value, 109.
        For i = 0 To 4
            Control(Of TextBox)(f, "TextBox" & (34 + i)).Text = valores(i)
        Next
        Pulsar(f, "Button11")
        Assert.Equal("27,109,0,0,0", Bd().ConsultaBD_DataTable("SELECT Comando FROM impresoracorteparcial").Rows(0)(0))
        Assert.Equal("Editar", Control(Of Button)(f, "Button11").Text)
        Assert.Equal("109", Control(Of TextBox)(f, "TextBox35").Text)
        f.Close()
    End Sub

    <Fact>
    Sub ConfCajetin_SinFilaAvisaYSinImpresoraEscribeYGuarda()
        ' No Cajetin row exists yet. AceptarMensaje is armed before the click because the warning
        ' box blocks inside its own message loop until the timer closes it.
        Dim f As New frm_ConfCajetin(Bd(), ut)
        f.Show()
        Control(Of RadioButton)(f, "opt_USB").Checked = True
        AceptarMensaje()
        Pulsar(f, "Button9")
        Assert.Equal(0, Bd().ConsultaBD_DataTable("SELECT * FROM Cajetin").Rows.Count)

        Sql("INSERT INTO Cajetin VALUES (1, 'USB', '', 'TPV')")
        Control(Of RadioButton)(f, "opt_Com1").Checked = True
        Control(Of RadioButton)(f, "opt_CajonSinImp").Checked = True
        ' With the drawer set to work without a printer, the command "7" reaches the serial port
        ' as the single byte 7. The port is saved after "USB,".
        Control(Of TextBox)(f, "txtPuerto").Text = ImpresionTests.PuertoSerie
        Control(Of TextBox)(f, "txtComando").Text = "7"
        Assert.Equal(New Byte() {7}, ImpresionTests.LeidoDelPuerto(Sub() Pulsar(f, "Button12")))
        Assert.Equal("USB," & ImpresionTests.PuertoSerie, Cajetin()("Puerto"))
        Assert.Equal("7", Cajetin()("Comando"))
        f.Close()
        ' Opened again, the form reads the saved drawer without failing.
        Using g As New frm_ConfCajetin(Bd(), ut)
            g.Show()
        End Using
        ' A NULL command must still load, and Panel8 is marked for the USB port.
        Sql("UPDATE Cajetin SET Puerto = 'USB', Comando = NULL")
        Using h As New frm_ConfCajetin(Bd(), ut)
            h.Show()
            Assert.Equal(Color.Yellow, Control(Of Panel)(h, "Panel8").BackColor)
        End Using
        ' A port stored with the drawer-without-printer marker shows the port alone.
        Sql("UPDATE Cajetin SET Puerto = 'CajonSinImpCOM3', Comando = '7'")
        Using k As New frm_ConfCajetin(Bd(), ut)
            k.Show()
            Assert.Equal("COM3", Control(Of TextBox)(k, "txtPuerto").Text)
        End Using
    End Sub

    <Fact>
    Sub TicketRegalo_MueveUnidadesEImprimeLosProductos()
        ' Sale 4647 opens as not closed, which is why the printout reads "(sin cerrar)".
        Dim f As New frmTicketRegalo(Bd(), ut, New Size(800, 600), Point.Empty, 4647, False)
        Dim venta = Control(Of DataGridView)(f, "grid_Detalles")
        Dim regalo = Control(Of DataGridView)(f, "grid_TicketRegalo")
        Dim fila = venta.Rows(venta.Rows.Add())
        fila.Cells("nombre_item").Value = "Camiseta azul"
        fila.Cells("unidades_item").Value = 2
        fila.Cells("Precio").Value = 30.0
        ' Clicking the row moves one unit to the gift grid. The line price of 30 for 2 units gives
        ' 15 per unit, and both the remaining line and the new gift row show 15.
        Invocar(f, "grid_Detalles_CellClick", venta, New DataGridViewCellEventArgs(0, 0))
        Assert.Equal(1, venta.Rows(0).Cells("unidades_item").Value)
        Assert.Equal(15.0, venta.Rows(0).Cells("Precio").Value)
        Assert.Equal(1, regalo.Rows.Count)
        ' The gift grid is read by the sale grid's Precio column index, so both grids have to keep
        ' the same column order.
        Assert.Equal(15.0, regalo.Rows(0).Cells(venta.Columns("Precio").Index).Value)
        regalo.Rows(0).Cells("NomProducto").Value = "Camiseta azul"
        ' Printing must also set DialogResult to OK.
        Dim texto = ImpresionTests.TextoImpreso(Sub() Invocar(f, "cmdImprimir_Click", f, EventArgs.Empty))
        Assert.Contains("Camiseta azul", texto)
        Assert.Contains("4647 (sin cerrar)", texto)
        Assert.Equal(DialogResult.OK, f.DialogResult)
    End Sub

    <Fact>
    Sub PruebasAbonos_AbreElCuponDeDescuento()
        Using f As New frmPruebasAbonos
            ' Button1 opens a report viewer. TomarGrafico picks it up, and the viewer must hold
            ' exactly one row.
            Invocar(f, "Button1_Click", f, EventArgs.Empty)
        End Using
        Assert.Equal("D000001535N", Assert.Single(TomarGrafico().tabla).Texto10)
    End Sub
End Class
