Imports System.IO

Public Class ImpresorasTests

    ''' <summary>
    ''' xUnit builds a new instance for each test. Each test therefore starts from one terminal row
    ''' and one LISTADOS printer called Oficina. The terminal row's disco is 'PC1TPV', the two
    ''' arguments later passed to frm_Impresoras.Instance joined, and its actualizado is 1.
    ''' </summary>
    Sub New()
        Sql("DELETE FROM config_TPV_pcs", "DELETE FROM Impresoras",
            "INSERT INTO config_TPV_pcs (disco, Terminal, idProceso, actualizado) VALUES ('PC1TPV', 'T1', 'LISTADOS', 1)",
            "INSERT INTO Impresoras (NombreImpresora, terminal, sTipoImpresora, iTipoImpresora, iModeloImpresora, sTipoLetra) " &
            "VALUES ('Oficina', 'T1', 'LISTADOS', 2, -1, '')")
    End Sub

    <Fact>
    Sub Impresoras_CargaLaFilaDelTipoYAlAceptarMarcaElTerminal()
        Dim f = frm_Impresoras.Instance(Bd(), "PC1", "TPV")
        f.Show()
        Dim lista = CType(f.Controls.Find("lb_Impresoras", True)(0), ListBox)
        ' The list offers the local TPV printer and the stored Oficina.
        Assert.Contains("TPV", lista.Items.Cast(Of String)())
        Assert.Contains("Oficina", lista.Items.Cast(Of String)())
        Pulsar(f, "cmdListados")
        ' cmdListados loads the LISTADOS row, so the box shows Oficina and the delete button
        ' becomes visible.
        Assert.Equal("Oficina", f.Controls.Find("txtImpresora", True)(0).Text)
        Assert.True(f.Controls.Find("cmdEliminar", True)(0).Visible)
        ' Choosing a printer of the list shows Aceptar.
        lista.SelectedItem = "TPV"
        Invocar(f, "lb_Impresoras_Click", lista, EventArgs.Empty)
        Assert.Equal("TPV", f.Controls.Find("txtImpresora", True)(0).Text)
        Pulsar(f, "cmdAceptar")
        ' Aceptar resets actualizado from the seeded 1 to 0.
        Assert.Equal(0, CInt(Bd().ConsultaBD_DataTable("SELECT actualizado FROM config_TPV_pcs").Rows(0)(0)))
        Pulsar(f, "cmd_Salir")
        ' cmd_Salir closes and disposes the form straight from this state.
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Sub Impresoras_GuardaLaDeTicketsYAlAbrirDeNuevoMarcaSuMarcaYTipo()
        Dim f = frm_Impresoras.Instance(Bd(), "PC1", "TPV")
        f.Show()
        Pulsar(f, "cmdTickets")
        Dim lista = Control(Of ListBox)(f, "lb_Impresoras")
        lista.SelectedItem = "TPV"
        Invocar(f, "lb_Impresoras_Click", lista, EventArgs.Empty)
        Pulsar(f, "cmdSamsung")
        Pulsar(f, "cmdTermica")
        Pulsar(f, "cmdAceptar")
        ' After TPV, cmdSamsung and cmdTermica are chosen, the TICKETS row holds TPV, 1, -1 and
        ' "ANSI 12x4".
        Dim fila = Bd().ConsultaBD_DataTable("SELECT NombreImpresora, iTipoImpresora, iModeloImpresora, sTipoLetra FROM Impresoras WHERE sTipoImpresora = 'TICKETS'").Rows(0)
        Assert.Equal({"TPV", "1", "-1", "ANSI 12x4"}, fila.ItemArray.Select(Function(v) v.ToString()))
        Pulsar(f, "cmd_Salir")
        ' A fresh Instance reads the saved row back: the name fills txtImpresora and both chosen
        ' buttons turn yellow.
        f = frm_Impresoras.Instance(Bd(), "PC1", "TPV")
        f.Show()
        Pulsar(f, "cmdTickets")
        Assert.Equal("TPV", f.Controls.Find("txtImpresora", True)(0).Text)
        Assert.Equal(Color.Yellow, Control(Of Button)(f, "cmdSamsung").BackColor)
        Assert.Equal(Color.Yellow, Control(Of Button)(f, "cmdTermica").BackColor)
        f.Close()
    End Sub

    <Fact>
    Sub Impresoras_SinTerminalElFormularioAbreVacio()
        ' "OTRO" and "PC" match no terminal row, so the LISTADOS view shows no printer and no
        ' delete button.
        Dim f = frm_Impresoras.Instance(Bd(), "OTRO", "PC")
        f.Show()
        Pulsar(f, "cmdListados")
        Assert.Equal("", f.Controls.Find("txtImpresora", True)(0).Text)
        Assert.False(f.Controls.Find("cmdEliminar", True)(0).Visible)
        ' The first Salir goes back to the choice of kind, the second closes.
        Pulsar(f, "cmd_Salir")
        Assert.False(f.IsDisposed)
        Pulsar(f, "cmd_Salir")
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Sub AltaImpresoras_ElPrimerRolPideElTipoYGuardaSuEleccion()
        Dim f = frmAltaImpresoras.Instance(Bd(), "PC1", "TPV")
        f.Show()
        Dim rejilla = CType(f.Controls.Find("grid_impresora_zona", True)(0), DataGridView)
        ' The grid's first column lists TPV first, then Oficina.
        Assert.Equal({"TPV", "Oficina"}, rejilla.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value))
        ' Closing the kind dialog assigns nothing.
        AlAbrir(Of frmSelTipoImpresora)(Sub(d) d.Close())
        ' Clicking the second cell of row 0 brings up the kind dialog. The action set up just
        ' before closes it, so lblConfirmacion stays hidden.
        rejilla.CurrentCell = rejilla.Rows(0).Cells(1)
        Invocar(f, "grid_impresora_zona_CellClick", rejilla, New DataGridViewCellEventArgs(1, 0))
        Assert.False(Control(Of Label)(f, "lblConfirmacion").Visible)
        Dim errores As New StringWriter
        Dim anterior = Console.Error
        ' Console.Error is redirected so that the text the form writes there can be searched. It
        ' is restored right after the second click.
        Console.SetError(errores)
        AlAbrir(Of frmSelTipoImpresora)(Sub(d) Pulsar(d, "btnImpresionGeerica"))
        rejilla.CurrentCell = rejilla.Rows(0).Cells(1)
        Invocar(f, "grid_impresora_zona_CellClick", rejilla, New DataGridViewCellEventArgs(1, 0))
        Console.SetError(anterior)
        ' The form's SQL is hidden, so the statement that stores the chosen kind is just its value.
        Assert.Contains("| 2" & Environment.NewLine, errores.ToString())
        ' The confirmation label then shows row 0's printer, TPV.
        Assert.Equal("TPV", Control(Of Label)(f, "lblConfirmacion").Text)
        f.Close()
    End Sub

    <Fact>
    Sub AvisoImpresora_AbreImpresorasYDevuelveOkOVolverCancela()
        Dim ut As New Utilidades.Utilidades1(Bd().conexion, "PC1", "TPV", "", "")
        ' Set up before ShowDialog, so that any Impresoras form opened from the notice is closed
        ' at once.
        AlAbrir(Of frm_Impresoras)(Sub(d) d.Close())
        Dim aviso = frmAvisoImpresora.Instance(Bd(), ut)
        AlAbrir(Of frmAvisoImpresora)(Sub(d) Pulsar(d, "Button2"))
        ' Button2 ends the notice with OK.
        Assert.Equal(DialogResult.OK, aviso.ShowDialog())
        ' A new Instance is taken for the second ShowDialog, which cmd_Salir ends with Cancel.
        aviso = frmAvisoImpresora.Instance(Bd(), ut)
        AlAbrir(Of frmAvisoImpresora)(Sub(d) Pulsar(d, "cmd_Salir"))
        Assert.Equal(DialogResult.Cancel, aviso.ShowDialog())
    End Sub
End Class
