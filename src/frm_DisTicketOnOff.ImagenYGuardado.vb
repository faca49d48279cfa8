' Lets the user lay out a printed ticket in a preview form and saves that layout. cargarImagen
' reads the saved logo file name, size and position from the database and places the logo in the
' preview frame. Click and switch handlers change form-level state that the save step later
' writes: fuentePrecioUnitario, numDecimales, numCaracteres, nombreImagen and nuevoDestino. Saving
' runs grabaImagenTicket first, which clears and rewrites the logo rows and copies the image file.
' guardarConfiguracion then writes a new parameters row, the print design, the barcode line and
' the local printer, decimals, protection and QR settings.
Imports System.IO
Imports System.Data.OleDb
Imports Configuracion.Configuracion
Imports System.Drawing.Printing

Partial Public Class frm_DisTicketOnOff
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Applies bold or regular, as chosen by fuentePrecioUnitario, to the footer total labels and
    ''' the article line labels. Each new Font is built from the control's current font, so family
    ''' and size are kept. The Bold starting value is always replaced by the If.
    ''' </summary>
    Private Sub cambiaFuenteVariasFilas()
        Dim fuente As FontStyle = FontStyle.Bold


        If fuentePrecioUnitario = True Then
            fuente = FontStyle.Bold
        Else
            fuente = FontStyle.Regular
        End If


        'Fijados a linea1 para el diseño del campo comentario de pie
        Me.txtLinea_1.Font = New Font(txtLinea_1.Font, fuente)

        Me.lbl_txtTotalFinal.Font = New Font(lbl_txtTotalFinal.Font, fuente)
        Me.Label54.Font = New Font(Label54.Font, fuente)
        Me.lbl_txtEntrega.Font = New Font(lbl_txtEntrega.Font, fuente)
        Me.Label52.Font = New Font(Label52.Font, fuente)
        Me.lbl_txtCambio.Font = New Font(lbl_txtCambio.Font, fuente)
        Me.Label51.Font = New Font(Label51.Font, fuente)

        'Fijados a las lineas de los articulos a primeros de año
        Me.lbl_txtUds.Font = New Font(lbl_txtUds.Font, fuente)
        Me.lbl_txtDescripcion.Font = New Font(lbl_txtDescripcion.Font, fuente)
        Me.lbl_txtPUnit.Font = New Font(lbl_txtPUnit.Font, fuente)
        Me.lbl_txtTotal.Font = New Font(lbl_txtTotal.Font, fuente)
        Me.lbl_txtGracias.Font = New Font(lbl_txtGracias.Font, fuente)

    End Sub

    ''' <summary>
    ''' Shows or hides the unit price column and its caption. The description column is then resized
    ''' to end 10 pixels before the next visible column: total when unit price is hidden, unit price
    ''' otherwise. For example, description Left 20 and total Left 200 with unit price hidden gives
    ''' Width 170.
    ''' </summary>
    Private Sub btnOnOffPUnitario_CambiaValor() Handles btnOnOffPUnitario.CambiaValor
        Me.lbl_txtPUnit.Visible = btnOnOffPUnitario.Valor
        Me.Label55.Visible = btnOnOffPUnitario.Valor

        If btnOnOffPUnitario.Valor = False Then
            Me.lbl_txtDescripcion.Width = Me.lbl_txtTotal.Left - Me.lbl_txtDescripcion.Left - 10
        Else
            Me.lbl_txtDescripcion.Width = Me.lbl_txtPUnit.Left - Me.lbl_txtDescripcion.Left - 10
        End If

        ' Label56 always follows the description width, so it moves with both branches.
        Me.Label56.Width = Me.lbl_txtDescripcion.Width
    End Sub

    ''' <summary>
    ''' Has no Handles clause, so it runs only where it is wired elsewhere; the flag it flips is
    ''' stored under p_NEGRITA when saving.
    ''' </summary>
    Private Sub CambiarNegrita_Click(sender As Object, e As EventArgs)
        fuentePrecioUnitario = Not fuentePrecioUnitario
        cambiaFuenteVariasFilas()
    End Sub

    Public Sub cargarImagen()
        Dim resultado As Data.DataTableReader

        ' cargandoDiseno is held True for the whole load and cleared only at the end.
        cargandoDiseno = True

        ' With no logo row, the image switch is left unchanged and the method goes straight to
        ' closing the reader and syncing visibility.
        resultado = CONTA.ConsultaBD_DataTableReader(PARAMETROS_IMAGEN_LOGO_PV)
        If resultado.Read Then
            Me.btnOnOffImagen.Valor = True
            nombreImagen = resultado(p_IMAGEN)
            nuevoDestino = Application.StartupPath & rutaImagenDejarLogoPV & nombreImagen
            ' The logo is loaded from the application folder. If it is missing there, it is first
            ' copied from the redirect path, and it is loaded only if that copy succeeded.
            If System.IO.File.Exists(nuevoDestino) Then
                Me.picLogo.Load(nuevoDestino)
            Else
                Dim rutaImagenEnRedilegir As String
                rutaImagenEnRedilegir = rutaRedirigirImagen & nombreImagen
                If System.IO.File.Exists(rutaImagenEnRedilegir) Then
                    FileCopy(rutaImagenEnRedilegir, nuevoDestino)
                    If System.IO.File.Exists(nuevoDestino) Then
                        Me.picLogo.Load(nuevoDestino)
                    Else
                    End If
                End If
            End If

            ' This first reader is closed here because the variable is reused for the size query;
            ' the reader from that second query is closed after the If.
            resultado.Close()

            resultado = CONTA.ConsultaBD_DataTableReader(PARAMETROS_IMAGEN_LOGO_PV_POSICIONYTAM)
            If resultado.Read Then
                ' Scroll values are clamped below at 2500 wide and 1950 high. Pixel size is value
                ' * 0.75 / 15, so the minimum width is 125. The minimum height is 97.5, which
                ' becomes 98 when assigned to the integer Height. The logo is then centred in
                ' frImagen.
                Me.HScrollBar1.Value = IIf(resultado(p_IMAGEN) < 2500, 2500, resultado(p_IMAGEN))
                Me.picLogo.Width = (Me.HScrollBar1.Value * 0.75) / 15
                Me.picLogo.Left = ((Me.frImagen.Width / 2) - (Me.picLogo.Width / 2))

                Me.VScrollBar1.Value = IIf(resultado(p_ALTO) < 1950, 1950, resultado(p_ALTO))
                Me.picLogo.Height = (Me.VScrollBar1.Value * 0.75) / 15
                Me.picLogo.Top = ((Me.frImagen.Height / 2) - (Me.picLogo.Height / 2))

                ' A null position is shown as 0.
                Me.lblPosImagen.Text = IIf(IsDBNull(resultado(p_POSICION)), 0, resultado(p_POSICION))
            End If
        End If
        resultado.Close()

        ' Called directly so the frame and the test button follow the switch state after loading.
        Me.btnOnOffImagen_CambiaValor()
        cargandoDiseno = False
    End Sub

    Private Sub btnOnOffImagen_CambiaValor() Handles btnOnOffImagen.CambiaValor
        Me.frImagen.Visible = btnOnOffImagen.Valor

        ' The test-print-with-image button is shown only while the image frame is visible.
        Me.cmdPruebaConImagen.Visible = Me.frImagen.Visible
    End Sub


    Private Sub PictureBox6_Click(sender As Object, e As EventArgs) Handles PictureBox6.Click
        ' Toggles between 2 and 0 decimals; any other value becomes 2. Setting the label fires
        ' lblNumDecimales_TextChanged, which reads the value back.
        If numDecimales = 2 Then
            numDecimales = 0
        Else
            numDecimales = 2
        End If
        Me.lblNumDecimales.Text = numDecimales
    End Sub

    Private Sub lblNumDecimales_TextChanged(sender As Object, e As EventArgs) Handles lblNumDecimales.TextChanged
        ' Val gives 0 for text that is not numeric. Empty text is mapped to 0 explicitly.
        numDecimales = IIf(Me.lblNumDecimales.Text.Length = 0, 0, Val(Me.lblNumDecimales.Text))
    End Sub

    Private Sub PictureBox7_Click(sender As Object, e As EventArgs) Handles PictureBox7.Click
        ' Same toggle as PictureBox6_Click.
        If numDecimales = 2 Then
            numDecimales = 0
        Else
            numDecimales = 2
        End If
        Me.lblNumDecimales.Text = numDecimales
    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click
        ' Prints a character sample on the configured printer using the label's font name and the
        ' body size selector. With an empty printer name, the printer notice form opens instead.
        ' nombreImpresora must not be Nothing here.
        If nombreImpresora.Length > 0 Then
            c_imp.ImprimirCaracteresImpresora(nombreImpresora, ipImpresora, puertoImpresora, Me.lblTipoLetra.Text, Me.SelectorTamCuerpo.Value.ToString)
        Else
            Dim frm As New frmAvisoImpresora(CONTA, ut)
            frm.Show()
        End If
    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click
        ' The unit price column is switched off whenever the count ends below VAL_32. At VAL_32 or
        ' more, nothing else changes.
        numCaracteres += 1
        'Se añade comprobación para tamaño fuente mínimo, sobretodo porque si el ancho de ticket de PV es suficientemente ancho, puede llegar a desfigurarse
        If numCaracteres >= VAL_32 Then

        Else
            If Me.btnOnOffPUnitario.Valor = True Then
                Me.btnOnOffPUnitario.Valor = False
                Me.btnOnOffPUnitario_CambiaValor()
            End If
        End If
        Me.lblNumCaracteres.Text = numCaracteres
    End Sub

    Private Sub PictureBox4_Click(sender As Object, e As EventArgs) Handles PictureBox4.Click
        ' Never goes below 0, and the label is updated only when a decrement happened. The same
        ' VAL_32 rule as PictureBox3_Click then applies.
        If numCaracteres > 0 Then
            numCaracteres -= 1
            Me.lblNumCaracteres.Text = numCaracteres
        End If
        'Se añade comprobación para tamaño fuente mínimo, sobretodo porque si el ancho de ticket de PV es suficientemente ancho, puede llegar a desfigurarse
        If numCaracteres >= VAL_32 Then

        Else
            If Me.btnOnOffPUnitario.Valor = True Then
                Me.btnOnOffPUnitario.Valor = False
                Me.btnOnOffPUnitario_CambiaValor()
            End If
        End If
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)
        ' The label text is the line counter itself; CInt expects it to hold a number.
        Me.lblNumLineas.Text = CInt(Me.lblNumLineas.Text) + 1
    End Sub

    Private Sub PictureBox2_Click(sender As Object, e As EventArgs)
        ' Stops at 0.
        If CInt(Me.lblNumLineas.Text) > 0 Then
            Me.lblNumLineas.Text = CInt(Me.lblNumLineas.Text) - 1
        End If
    End Sub

    Private Sub cmdGuardarDiseño_Click(sender As Object, e As EventArgs) Handles cmdGuardarDiseño.Click

        ' The order is logo first, then configuration, then the notice message.
        grabaImagenTicket()

        guardarConfiguracion()

        MsgBox(AVISO_GUARDAR_DISIGN, MsgBoxStyle.Information, aviso)

    End Sub

    Private Sub grabaImagenTicket()
        ' Both logo tables are always cleared first. With the image switch off, or no file chosen,
        ' no logo rows remain, and cargarImagen later finds none.
        CONTA.GrabacionBD(CONSULTA_BORRA_IMAGEN_TICKET_PV)

        CONTA.GrabacionBD(CONSULTA_BORRA_PARAMETROS_IMAGEN_LOGO_PV)

        If btnOnOffImagen.Valor = True Then
            If Len(nuevoDestino) > 0 Then

                ' File copy errors are skipped from here to On Error GoTo 0, so the database rows
                ' below are still written.
                On Error Resume Next
                'Copia en la carpeta de la aplicación
                FileCopy(nuevoDestino, Application.StartupPath & rutaImagenDejarLogoPV & nombreImagen)

                ' When the first letter of the database DataSource equals letraUnidadServidor, the
                ' redirect copy is skipped.
                If UCase(Mid(CONTA.conexion.DataSource, 1, 1)) = letraUnidadServidor Then
                    'No copio en red
                Else
                    'Copia en redireccion
                    FileCopy(nuevoDestino, rutaRedirigirImagen & nombreImagen)
                End If

                On Error GoTo 0

                ' Single quotes in the file name are doubled to keep the SQL literal valid, so
                ' O'Neil.png becomes O''Neil.png.
                CONTA.GrabacionBD(INSERTAR_IMAGEN_LOGOTIPO_PV & Replace(nombreImagen, "'", "''") & "')")

                ' Width scroll value, height scroll value and position label are appended as a
                ' comma-separated value list in that order.
                CONTA.GrabacionBD(PARAMETROS_INSERTAR_IMAGEN_LOGO_PV & HScrollBar1.Value & COMA & VScrollBar1.Value & COMA & lblPosImagen.Text & PARENTESIS_CIERRE)

            End If

        End If

    End Sub

    Private Sub guardarConfiguracion()
        Dim tb As Data.DataTable
        Dim da As System.Data.Common.DbDataAdapter
        Dim cb As System.Data.Common.DbCommandBuilder
        Dim dr As Data.DataRow
        Dim j As Integer

        CONTA.GrabacionBD(" SELECT plantilla INTO " & TABLA_CONFIGURACION_PV & " FROM numalbar WHERE codigo = 'xxxxxx'")

        'Levantamos la tabla parametros del modulo "mLocalPV"
        tb = New Data.DataTable
        ' The adapter and command builder come from the connection's provider factory. The builder
        ' derives the INSERT from the select's schema, and GetInsertCommand(True) names parameters
        ' after columns.
        da = System.Data.Common.DbProviderFactories.GetFactory(CONTA.conexion).CreateDataAdapter() : da.SelectCommand = CONTA.conexion.CreateCommand() : da.SelectCommand.CommandText = SELECT_TODOS_PARAMETROS_PV
        cb = System.Data.Common.DbProviderFactories.GetFactory(CONTA.conexion).CreateCommandBuilder() : cb.DataAdapter = da

        da.InsertCommand = cb.GetInsertCommand(True)
        ' Fill loads the existing rows and one new row is then added, so Update sends only that
        ' row as an insert.
        da.Fill(tb)

        dr = tb.NewRow()

        ' Non-empty header lines are packed into the first columns by position, skipping blanks.
        ' Items "A", "", "B" fill columns 0 and 1 with A and B.
        j = 0
        For i = 0 To Me.ListaCabecera.Items.Count - 1
            If Me.ListaCabecera.Items(i) <> "" Then
                dr(j) = Me.ListaCabecera.Items(i)
                j += 1
            End If
        Next


        dr(p_NOMBRETICKET) = Me.txtNomTicket.Text 'Cabecera
        dr(p_CAMPANOMBREEMPLEADO) = Me.txtEmpleado.Text

        dr(p_CAMPANOMBRECLIENTE) = Me.txtCliente.Text
        dr(p_DNI) = Me.txtDNI.Text
        dr(p_TELEFONO) = Me.txtTelefono.Text
        dr(p_CAMPANOMBREDIRECCIONENVIO) = Me.txtDireccion.Text
        dr(p_VISUALIZARPVPUNITARIO) = Me.btnOnOffPUnitario.Valor
        dr(p_VISUALIZARTOTALEMLETRAS) = Me.btnOnOffTotalLetras.Valor
        dr(p_CAMPAFORMAPAGO) = Me.txtFormaPago.Text
        dr(p_IMPUESTOSINCLUIDOS) = Me.txtImpuestosIncluidos.Text
        dr(p_GRACIAS) = Me.txtGracias.Text
        dr(p_COMENTARIOFINAL) = Me.lbl_txtComentarioFinal.Text

        dr(p_VISUALIZARUDS) = Me.txtUds.Text
        dr(p_VISUALIZARDESCRIPCION) = Me.txtDescripcion.Text
        dr(p_VISUALIZARPUNIT) = Me.txtPUnit.Text
        dr(p_VISUALIZARTOTAL) = Me.txtTotal.Text

        dr(p_VISUALIZARTOTALFINAL) = Me.txtTotalFinal.Text
        dr(p_VISUALIZARENTREGA) = Me.txtEntrega.Text
        dr(p_VISUALIZARCAMBIO) = Me.txtCambio.Text

        dr(p_VISUALIZARNOMIMPUESTO) = Me.txtNomImpuesto.Text
        dr(p_VISUALIZARBASE) = Me.txtBase.Text
        dr(p_VISUALIZARCUOTA) = Me.txtCuota.Text

        dr(p_VISUALIZARNUMEROLINEAS) = lblNumLineas.Text


        dr(p_NEGRITA) = fuentePrecioUnitario
        dr(p_VISUALIZARDESGLOSEIVACOMPLETO) = Me.btnOnOffDesglose.Valor
        dr(p_VISUALIZARSUBTOTALIVA) = Me.btnSubTotal.Valor

        dr(p_VISUALIZARCODIGOBARRAS) = Me.btnOnOffCodBarrasDesc.Valor
        dr(p_VISUALIZARDESCRIPCIONVARIASLINEAS) = Me.BtnOnOffVariasLineasDesc.Valor

        dr(p_VISUALIZARPOBLACION) = Me.txtPoblacion.Text

        tb.Rows.Add(dr)

        da.Update(tb)

        tb.Dispose()
        cb.Dispose()
        da.Dispose()

        ' The print design is deleted and then reinserted, so at most one copy is left.
        CONTA.GrabacionBD(CONSULTA_BORRA_DISENO_IMPRESION_PV)

        CONTA.GrabacionBD(CONSULTA_INSERTA_DISENO_IMPRESION_PV)

        guardarLineasCodigosBarras()

        ' The character count is stored only when a printer is named; the IsNothing check comes
        ' before Length.
        If IsNothing(nombreImpresora) = False Then
            If nombreImpresora.Length > 0 Then
                CONTA.Update_BD_Local(CONFIGURACION_LOCAL_IMPRESORAS, SET_NUMERO_CARACTERES & numCaracteres & comillas, WHERE_NOMBRE_IMPRESORA & nombreImpresora & CIERRE_WHERE_IMPRESORA)
            End If
        End If

        ' An empty WHERE argument is passed, so the decimal setting is updated without a row
        ' filter.
        CONTA.Update_BD_Local(CONFIGURACION_LOCAL_DECIMALES, SET_NUMERO_DECIMALES & numDecimales & comillas, "")

        ' The protection key row is deleted in both branches and reinserted only when the switch
        ' is on. The QR block below follows the same rule.
        If BtnOnOffProteccionDeDatos.Valor = True Then
            CONTA.Delete_BD_Local(BORRAR_CONFIGURACION_LOCAL_PV, WHERE & p_CLAVE & IGUAL & NUMERO_CODPV_PROTEGIDA & punto_coma)
            CONTA.Insert_BD_Local(CONFIGURACION_LOCAL_PV, INSERT_PARAMETROS_VALORES_PREEDITADOS, "")
        Else
            CONTA.Delete_BD_Local(BORRAR_CONFIGURACION_LOCAL_PV, WHERE & p_CLAVE & IGUAL & NUMERO_CODPV_PROTEGIDA & punto_coma)
        End If

        If BtnOnOffCodQR.Valor = True Then
            CONTA.Delete_BD_Local(BORRAR_CONFIGURACION_LOCAL_PV, WHERE & p_CLAVE & IGUAL & VISUALIZAR_QR & punto_coma)
            CONTA.Insert_BD_Local(CONFIGURACION_LOCAL_PV, INSERT_PARAMETROS_VISUALIZAR_QR, "")
        Else
            CONTA.Delete_BD_Local(BORRAR_CONFIGURACION_LOCAL_PV, WHERE & p_CLAVE & IGUAL & VISUALIZAR_QR & punto_coma)
        End If

    End Sub

    ''' <summary>
    ''' Updates the barcode line setting if its row exists, otherwise inserts it. The switch is
    ''' stored as VALOR_SI or VALOR_NO.
    ''' </summary>
    Private Sub guardarLineasCodigosBarras()
        Dim Resul As String
        Dim lect As Data.DataTableReader


        Resul = CONSULTA_BUSCAR_LINEAS_CODIGO_BARRAS
        lect = CONTA.ConsultaBD_DataTableReader(Resul)

        If lect.Read = True Then
            CONTA.Update_BD_Local(CONFIGURACION_LOCAL_PV, SET_CODIGO_BARRAS & IIf(btnOnOffCodBarras.Valor, VALOR_SI, VALOR_NO) & comillas, WHERE & p_CLAVE & IGUAL & valor_CodigoBarras & punto_coma)
        Else
            CONTA.GrabacionBD(CONSULTA_INSERTAR_LINEAS_CODIGO_BARRAS & IIf(btnOnOffCodBarras.Valor, VALOR_SI, VALOR_NO) & "')")
        End If
        lect.Close()
    End Sub

    Private Sub PictureBox12_Click(sender As Object, e As EventArgs) Handles picLogo.Click
        ' The dialog opens in the application logo folder. The chosen path goes into nuevoDestino
        ' and its file name into nombreImagen; grabaImagenTicket copies from that path when
        ' saving. Cancelling leaves both unchanged.
        Dim Dialogo As New OpenFileDialog
        Dialogo.InitialDirectory = Application.StartupPath & rutaImagenDejarLogoPV
        If Dialogo.ShowDialog() = DialogResult.OK Then
            nuevoDestino = Dialogo.FileName

            If nuevoDestino.Length > 0 Then

                nombreImagen = System.IO.Path.GetFileName(nuevoDestino)

                picLogo.Load(nuevoDestino)
            End If

        End If
    End Sub


    Private Sub VScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles VScrollBar1.Scroll
        ' Uses the same formula as cargarImagen: value 1950 gives 97.5, stored as 98 pixels, and
        ' the logo is re-centred vertically in the frame.
        picLogo.Height = (VScrollBar1.Value * 0.75) / 15
        picLogo.Top = ((frImagen.Height / 2) - (picLogo.Height / 2))
    End Sub

End Class
