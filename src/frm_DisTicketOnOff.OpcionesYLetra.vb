' Form logic for designing the printed ticket: on/off toggles raise CambiaValor and show or hide
' matching preview labels and panels, and four section buttons switch which of the four frames is
' visible. A font panel reads the font name and the title and body sizes from ConfiguracionTicket
' rows keyed by id, falling back to defaults. Saving rewrites those rows and then runs the general
' design save handler. The test print also runs that save handler first, then prints with the
' on-screen logo. The QR toggle checks the company table for a URL before it stays on.
Imports ConexionBD
Imports Configuracion
Imports System.Drawing.Printing
Imports Utilidades
Imports System.Drawing.Text
Imports FacturacionElectronicaPV.CryptoUtility
Imports System.Drawing.Imaging

Partial Public Class frm_DisTicketOnOff
    Inherits System.Windows.Forms.Form

    Dim Util As Utilidades1
    ''' <summary>
    ''' When True, the subtotal handler suppresses its warning box, and the QR handler skips its URL
    ''' check entirely.
    ''' </summary>
    Dim BloquearControlesImpresora As Boolean
    Dim IdEmpresa As String
    Dim CopiasTickets As String
    Dim idserie As Integer
    ''' <summary>
    ''' Used by the test print; IdEmpresa, idserie and CopiasTickets are passed to it unchanged.
    ''' </summary>
    Dim Ticket As Imprimir
    ''' <summary>
    ''' Set in cargarListaFuentes from the stored font name, before that name is selected in the
    ''' list.
    ''' </summary>
    Dim TipoLetraGuardadaEnBD As String


    ''' <summary>
    ''' Wired to HScrollBar1.Scroll despite its name; width is value*3/4/15, e.g. 400 gives 20, then
    ''' Left is set so the logo stays centred in frImagen.
    ''' </summary>
    Private Sub picLogo_SizeChanged(sender As Object, e As ScrollEventArgs) Handles HScrollBar1.Scroll
        Me.picLogo.Width = Me.HScrollBar1.Value * 3 / 4 / 15
        Me.picLogo.Left = (Me.frImagen.Width / 2) - (Me.picLogo.Width / 2)
    End Sub

    Private Sub cmdPruebaConImagen_Click(sender As Object, e As EventArgs) Handles cmdPruebaConImagen.Click ' Imprimir con logotipo
        ' Runs the design save handler before printing, with cmdGuardarDiseño as sender and no
        ' event args.
        cmdGuardarDiseño_Click(cmdGuardarDiseño, Nothing)

        ' The current picLogo image is handed to the print call as the logo.
        Ticket.ImprimirTicket(IdEmpresa, idserie, CopiasTickets, -1, "",
                              0, 0, Me.picLogo.Image)

    End Sub


    Private Sub txtEditar_GotFocus(sender As Object, e As EventArgs) Handles txtEditar.GotFocus
        txtEditar.BackColor = Color.Yellow
        txtEditar.SelectAll()
    End Sub

    Private Sub txtEditar_LostFocus(sender As Object, e As EventArgs) Handles txtEditar.LostFocus
        txtEditar.BackColor = Color.Gainsboro
    End Sub

    Private Sub txtHtml1_GotFocus(sender As Object, e As EventArgs) Handles txtPoblacion.GotFocus, txtDNI.GotFocus,
        txtNomTicket.GotFocus, txtCambio.GotFocus, txtEntrega.GotFocus, txtTotalFinal.GotFocus, txtTotal.GotFocus,
        txtPUnit.GotFocus, txtDescripcion.GotFocus, txtUds.GotFocus, txtDireccion.GotFocus,
        txtTelefono.GotFocus, txtCliente.GotFocus, txtCuota.GotFocus, txtBase.GotFocus, txtNomImpuesto.GotFocus, txtEmpleado.GotFocus,
        txtGracias.GotFocus, txtImpuestosIncluidos.GotFocus, txtComentarioFinal.GotFocus, txtFormaPago.GotFocus

        ' Late-bound through sender (an Object), so BackColor and selectall are resolved at run
        ' time on whichever text box raised the event.
        With sender
            .BackColor = Color.Yellow
            .selectall
        End With
    End Sub

    Private Sub txtHtml1_LostFocus(sender As Object, e As EventArgs) Handles txtPoblacion.LostFocus, txtDNI.LostFocus,
        txtNomTicket.LostFocus, txtCambio.LostFocus, txtEntrega.LostFocus, txtTotalFinal.LostFocus, txtTotal.LostFocus,
        txtPUnit.LostFocus, txtDescripcion.LostFocus, txtUds.LostFocus, txtDireccion.LostFocus,
        txtTelefono.LostFocus, txtCliente.LostFocus, txtCuota.LostFocus, txtBase.LostFocus, txtNomImpuesto.LostFocus, txtEmpleado.LostFocus,
        txtGracias.LostFocus, txtImpuestosIncluidos.LostFocus, txtComentarioFinal.LostFocus, txtFormaPago.LostFocus


        With sender
            .BackColor = Color.Gainsboro
        End With
    End Sub

    Private Sub btnOnOffCodBarras_CambiaValor() Handles btnOnOffCodBarras.CambiaValor
        txtCodBarras.Visible = btnOnOffCodBarras.Valor
    End Sub

    Private Sub btnSubTotal_CambiaValor() Handles btnSubTotal.CambiaValor
        ' When ExisteValeActivo returns True, the subtotal toggle is forced back off and the
        ' preview labels are left unchanged.
        If (ExisteValeActivo()) Then
            btnSubTotal.Valor = False
            If Not BloquearControlesImpresora Then
                MsgBox("No puede mostrar Subtotal. El cliente 'Vales' no permite que figure en impresión.", MsgBoxStyle.Information, "Advertencia")
            End If
            Exit Sub
        End If
        ' Both subtotal labels follow the toggle together.
        lblSubtotal.Visible = btnSubTotal.Valor
        lblValSubTotal.Visible = btnSubTotal.Valor
    End Sub

    Private Sub btnOnOffTotalLetras_CambiaValor() Handles btnOnOffTotalLetras.CambiaValor
        lblTotalLetras.Visible = btnOnOffTotalLetras.Valor
    End Sub

    Private Sub btnOnOffDesglose_CambiaValor() Handles btnOnOffDesglose.CambiaValor
        ' All eight tax-breakdown controls share the toggle state, so they show or hide as one
        ' block.
        Panel11.Visible = btnOnOffDesglose.Valor
        lbl_txtNomImpuesto.Visible = btnOnOffDesglose.Valor
        lbl_txtBase.Visible = btnOnOffDesglose.Valor
        lbl_txtCuota.Visible = btnOnOffDesglose.Valor
        Label60.Visible = btnOnOffDesglose.Valor
        Label59.Visible = btnOnOffDesglose.Valor
        Label58.Visible = btnOnOffDesglose.Valor
        Panel10.Visible = btnOnOffDesglose.Valor
    End Sub

    Private Sub txtCodBarras_VisibleChanged(sender As Object, e As EventArgs) Handles txtCodBarras.VisibleChanged
        ' Label49 mirrors the barcode box, so the barcode toggle also drives this label through
        ' VisibleChanged.
        Label49.Visible = txtCodBarras.Visible
    End Sub

    Private Sub txtEditar_VisibleChanged(sender As Object, e As EventArgs) Handles txtEditar.VisibleChanged
        Label37.Visible = txtEditar.Visible
    End Sub

    Private Sub btnOnOffCodBarrasDesc_CambiaValor() Handles btnOnOffCodBarrasDesc.CambiaValor
        If btnOnOffCodBarrasDesc.Valor Then
            Label56.Text = "Descuento Global"
        Else
            Label56.Text = "% Dto."
        End If
    End Sub

    Private Sub cmdCabecera_Click(sender As Object, e As EventArgs) Handles cmdCabecera.Click
        ' Each section button shows exactly one of the four frames and hides the other three.
        frCabecera.Visible = True
        frDatosCliente.Visible = False
        frDetalles.Visible = False
        frPie.Visible = False
    End Sub

    Private Sub cmdDatosCliente_Click(sender As Object, e As EventArgs) Handles cmdDatosCliente.Click
        frCabecera.Visible = False
        frDatosCliente.Visible = True
        frDetalles.Visible = False
        frPie.Visible = False
    End Sub

    Private Sub cmdDetalles_Click(sender As Object, e As EventArgs) Handles cmdDetalles.Click
        frCabecera.Visible = False
        frDatosCliente.Visible = False
        frDetalles.Visible = True
        frPie.Visible = False
    End Sub

    Private Sub cmdPie_Click(sender As Object, e As EventArgs) Handles cmdPie.Click
        frCabecera.Visible = False
        frDatosCliente.Visible = False
        frDetalles.Visible = False
        frPie.Visible = True
    End Sub

    Private Sub BtnOnOffVariasLineasDesc_CambiaValor() Handles BtnOnOffVariasLineasDesc.CambiaValor
        If BtnOnOffVariasLineasDesc.Valor Then
            ' Stretches Label56 down to the top of lblSubtotal, e.g. Top 100 and subtotal Top 160
            ' give height 60; turning it off restores Label57's height.
            Label56.Height = lblSubtotal.Top - Label56.Top
        Else
            Label56.Height = Label57.Height
        End If
    End Sub
    Private Sub btnTipoTamLetra_Click(sender As Object, e As EventArgs) Handles btnTipoTamLetra.Click
        ' The font panel takes Panel6's position and size so it covers it exactly.
        PanelTipoLetra.Top = Panel6.Top
        PanelTipoLetra.Left = Panel6.Left
        PanelTipoLetra.Size = Panel6.Size
        PanelTipoLetra.Visible = True
        cargarListaFuentes()
        ' Both selectors are set to 78 before the stored values are applied; the stored strings
        ' are converted implicitly and must be numeric.
        SelectorTamCuerpo.Value = 78
        SelectorTamTitulo.Value = 78
        SelectorTamCuerpo.Value = ObtenerConfigCuerpoLetra()
        SelectorTamTitulo.Value = ObtenerConfigTituloLetra()


    End Sub
    ''' <summary>
    ''' Fills the list with a fixed set of nine font names, then selects the stored one.
    ''' </summary>
    Sub cargarListaFuentes()
        ListTipoFuente.Items.Clear()
        ListTipoFuente.Items.Add("Calibri")
        ListTipoFuente.Items.Add("Bell MT")
        ListTipoFuente.Items.Add("Cambria")
        ListTipoFuente.Items.Add("Corbel")
        ListTipoFuente.Items.Add("Consolas")
        ListTipoFuente.Items.Add("Constantia")
        ListTipoFuente.Items.Add("Century Gothic")
        ListTipoFuente.Items.Add("Agency FB")
        ListTipoFuente.Items.Add("Bahnschrift SemiCondensed")
        TipoLetraGuardadaEnBD = ObtenerConfigTipoLetra()
        ' The stored name must match one of the nine entries for an item to be selected before the
        ' next line reads SelectedItem.
        ListTipoFuente.SelectedItem = TipoLetraGuardadaEnBD ' tipo de tamaño Guardado en BD al abrir el menú
        lblTipoLetra.Text = ListTipoFuente.SelectedItem.ToString
    End Sub

    Private Sub btnGuardarTipoLetra_Click(sender As Object, e As EventArgs) Handles btnGuardarTipoLetra.Click

        ' Font rows are written first, the panel is hidden, then the whole design is saved through
        ' the general handler.
        GuardarTipoTamLetraBD()

        PanelTipoLetra.Visible = False ' Ocultamos cuadro letra
        cmdGuardarDiseño_Click(cmdGuardarDiseño, Nothing) ' para guardar todo cuando ocultamos (cerramos) cuadro de tipo letra

    End Sub
    Private Sub SelectorTamTitulo_ValueChanged(sender As Object, e As EventArgs) Handles SelectorTamTitulo.ValueChanged
        ' Selector values are tenths; 78 shows as 7.8, formatted with one decimal in the current
        ' culture.
        lblTamLetraTitulo.Text = FormatNumber(SelectorTamTitulo.Value / 10, 1)
    End Sub

    Private Sub SelectorTamCuerpo_ValueChanged(sender As Object, e As EventArgs) Handles SelectorTamCuerpo.ValueChanged
        lblTamLetraCuerpo.Text = FormatNumber(SelectorTamCuerpo.Value / 10, 1)
    End Sub

    Private Sub ListTipoFuente_Click(sender As Object, e As EventArgs) Handles ListTipoFuente.Click
        ' Reads SelectedItem, so an item must be selected when the list is clicked.
        lblTipoLetra.Text = ListTipoFuente.SelectedItem.ToString
    End Sub
    ''' <summary>
    ''' Returns "Calibri" when the TipoLetra row is missing or its campoAux1 is null; otherwise the
    ''' stored text.
    ''' </summary>
    Private Function ObtenerConfigTipoLetra() As String
        Dim sqlTipoLetra As String
        Dim TipoLetra As String
        Dim defecto As String
        Dim RegistroConfiguracion As DataTableReader


        defecto = "Calibri"
        TipoLetra = defecto

        sqlTipoLetra = "Select campoAux1 from ConfiguracionTicket where id = 'TipoLetra'"
        RegistroConfiguracion = bd.ConsultaBD_DataTableReader(sqlTipoLetra)
        If RegistroConfiguracion.Read Then
            If Not IsDBNull(RegistroConfiguracion.Item("campoAux1")) Then
                TipoLetra = RegistroConfiguracion.Item("campoAux1")
            End If
        End If
        RegistroConfiguracion.Close()
        Return TipoLetra
    End Function

    ''' <summary>
    ''' Same pattern as the font name, with the string "12" as fallback for the TituloLetra row.
    ''' </summary>
    Private Function ObtenerConfigTituloLetra() As String
        Dim sqlTituloLetra As String
        Dim TituloLetra As String
        Dim defecto As String
        Dim RegistroConfiguracion As DataTableReader


        defecto = "12"
        TituloLetra = defecto

        sqlTituloLetra = "Select campoAux1 from ConfiguracionTicket where id = 'TituloLetra'"
        RegistroConfiguracion = bd.ConsultaBD_DataTableReader(sqlTituloLetra)
        If RegistroConfiguracion.Read Then
            If Not IsDBNull(RegistroConfiguracion.Item("campoAux1")) Then
                TituloLetra = RegistroConfiguracion.Item("campoAux1")
            End If
        End If
        RegistroConfiguracion.Close()
        Return TituloLetra
    End Function
    ''' <summary>
    ''' Same pattern again for CuerpoLetra, also falling back to "12".
    ''' </summary>
    Private Function ObtenerConfigCuerpoLetra() As String
        Dim sqlCuerpoLetra As String
        Dim CuerpoLetra As String
        Dim defecto As String
        Dim RegistroConfiguracion As DataTableReader


        defecto = "12"
        CuerpoLetra = defecto

        sqlCuerpoLetra = "Select campoAux1 from ConfiguracionTicket where id = 'CuerpoLetra'"
        RegistroConfiguracion = bd.ConsultaBD_DataTableReader(sqlCuerpoLetra)
        If RegistroConfiguracion.Read Then
            If Not IsDBNull(RegistroConfiguracion.Item("campoAux1")) Then
                CuerpoLetra = RegistroConfiguracion.Item("campoAux1")
            End If
        End If
        RegistroConfiguracion.Close()
        Return CuerpoLetra
    End Function

    ''' <summary>
    ''' Each setting is deleted and then inserted, so each of the three ids ends up with one row;
    ''' single quotes in the font name are doubled for the SQL literal.
    ''' </summary>
    Private Sub GuardarTipoTamLetraBD()
        bd.GrabacionBD("DELETE FROM ConfiguracionTicket WHERE id = 'TipoLetra'")
        bd.GrabacionBD("INSERT INTO ConfiguracionTicket(id,campoAux1) VALUES('TipoLetra', '" & lblTipoLetra.Text.Replace("'", "''") & "')")
        bd.GrabacionBD("DELETE FROM ConfiguracionTicket WHERE id = 'TituloLetra'")
        ' Sizes are stored as the raw selector value in tenths, not the divided number shown in
        ' the labels.
        bd.GrabacionBD("INSERT INTO ConfiguracionTicket(id,campoAux1) VALUES('TituloLetra', '" & SelectorTamTitulo.Value & "')")
        bd.GrabacionBD("DELETE FROM ConfiguracionTicket WHERE id = 'CuerpoLetra'")
        bd.GrabacionBD("INSERT INTO ConfiguracionTicket(id,campoAux1) VALUES('CuerpoLetra', '" & SelectorTamCuerpo.Value & "')")

    End Sub

    Private Sub btnSalirFuente_Click(sender As Object, e As EventArgs) Handles btnSalirFuente.Click
        ' Closes the font panel without saving anything.
        PanelTipoLetra.Visible = False
    End Sub
    Private Sub PictureBox9_Click(sender As Object, e As EventArgs) Handles PictureBox9.Click
        ' Steps the position 0, 100, ... 600 and wraps 600 back to 0; the label text must be an
        ' integer for CInt.
        If CInt(lblPosImagen.Text) = 600 Then lblPosImagen.Text = "0" Else lblPosImagen.Text = CInt(lblPosImagen.Text) + 100
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Gets the data-protection form through its Instance method with this form's connection
        ' and utilities, and shows it non-modally.
        Dim frmProteccion As frmProteccionDatos = frmProteccionDatos.Instance(bd, Util)
        frmProteccion.Show()
    End Sub
    ''' <summary>
    ''' True when any row with campo 'MostrarCodQR' exists; the importe value itself is not read.
    ''' </summary>
    Function MostrarCodQR(bd As ConexionBD.ConexionBD) As Boolean
        Dim sqlCodQR As String
        Dim query As DataTableReader
        Dim result As Boolean = False
        sqlCodQR = "SELECT importe FROM datosCalculosVarios WHERE campo = 'MostrarCodQR'"

        query = bd.ConsultaBD_DataTableReader(sqlCodQR)
        If query.Read Then
            result = True
        End If

        query.Close()

        Return result

    End Function
    ''' <summary>
    ''' Takes CodigoQR from the first row of tablaempresa; no row or a null value yields an empty
    ''' string.
    ''' </summary>
    Function ObtenerUrlQR(bd As ConexionBD.ConexionBD) As String
        Dim sqlCodQR As String
        Dim query As DataTableReader
        Dim result As String = ""
        sqlCodQR = "SELECT CodigoQR FROM tablaempresa"

        query = bd.ConsultaBD_DataTableReader(sqlCodQR)
        If query.Read Then
            result = IIf(IsDBNull(query.Item("CodigoQR")), "", query.Item("CodigoQR"))
        End If

        query.Close()

        Return result

    End Function

    Private Sub btnOnOffCodQR_CambiaValor() Handles BtnOnOffCodQR.CambiaValor

        ' The URL check runs only when the toggle is switched on and controls are not blocked.
        If Not BloquearControlesImpresora Then
            If BtnOnOffCodQR.Valor Then

                Dim url As String = ObtenerUrlQR(bd)
                ' An empty URL turns the toggle back off after an information box (64 is
                ' MsgBoxStyle.Information).
                If url.Length = 0 Then
                    MsgBox("No tiene configurada la Url, para poder mostrar el código QR en los tickets", 64, "Atención")
                    BtnOnOffCodQR.Valor = False
                End If
            End If
        End If
    End Sub

    Private Sub txtLinea_1_8_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtLinea_1.KeyPress,
            txtLinea_2.KeyPress, txtLinea_3.KeyPress, txtLinea_4.KeyPress, txtLinea_5.KeyPress, txtLinea_6.KeyPress,
            txtLinea_7.KeyPress, txtLinea_8.KeyPress
        ' The keystroke is not swallowed, so the character still reaches the box; the message
        ' appears on every key press in any of the eight line boxes.
        e.Handled = False
        MsgBox("Para introducir un nuevo producto, tendra que hacerlo desde la pantalla de ventas", MsgBoxStyle.Information, "Diseñando Ticket")

    End Sub
End Class
