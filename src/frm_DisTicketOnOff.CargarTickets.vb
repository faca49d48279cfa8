Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports System.Drawing.Imaging

Partial Public Class frm_DisTicketOnOff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Resets every display switch, then fills the receipt preview from the first row of Empresas.
    ''' Header lines are numbered in a fixed order: name, address, town, province, CIF, web, phone
    ''' and email.
    ''' </summary>
    Private Sub Cargar_tickets()

        lblNumDecimales.Text = NumDecimales
        ' These defaults hold only if Empresas has no row. The unit price is the one switch that
        ' starts on.
        btnOnOffImagen.Valor = False
        btnOnOffPUnitario.Valor = True
        btnOnOffNombre.Valor = False
        btnOnOffDireccion.Valor = False
        btnOnOffPoblacion.Valor = False
        btnOnOffProvincia.Valor = False
        btnOnOffCIF.Valor = False
        btnOnOffWeb.Valor = False
        btnOnOffTelefono.Valor = False
        btnOnOffEmail.Valor = False
        btnOnOffCodBarrasDesc.Valor = False
        btnOnOffDesglose.Valor = False
        btnOnOffTotalLetras.Valor = False
        btnSubTotal.Valor = False
        btnOnOffCodBarras.Valor = False
        BtnOnOffVariasLineasDesc.Valor = False

        ' Leemos los valores de la tabla de empresas
        Dim contLinea As Integer = 0
        Dim dr As DataTableReader = cn.ConsultaBD_DataTableReader("SELECT * FROM Empresas")


        ' When Empresas has no row, the defaults set above stay in place and ListaCabecera keeps
        ' whatever items it already had.
        If (dr.Read() = True) Then  ' Si la consulta está vacía no realizamos ninguna acción
            ListaCabecera.Items.Clear() ' Primero limpiamos la lista por si acaso ya tenía algún valor

            ' ********************************************** NOMBRE ********************************************** '
            btnOnOffNombre.Valor = False ' Lo inicializamos a false
            btnOnOffNombre.Linea = -1    ' Lo inicializamos 
            If Not IsDBNull(dr("NombreEmpresa")) Then
                If (dr("NombreEmpresa").ToString() <> "") Then
                    btnOnOffNombre.Valor = IIf(Len(dr("NombreEmpresa")) > 0, True, False) ' Si es mayor que cero ponemos que sí queremos imprimirlo                    
                    btnOnOffNombre.Linea = contLinea                                      ' Ponemos la linea en la que se muestra
                    contLinea += 1
                    ListaCabecera.Items.Add(dr("NombreEmpresa"))                          ' Cargamos el valor de Nombre en la lista
                End If
            End If
            ' Si NO LO HEMOS cargado el valor de nombre, el boton de mostrar no esta activado

            ' ********************************************** DIRECCIÓN ********************************************** '
            btnOnOffDireccion.Valor = False ' Lo inicializamos a false
            btnOnOffDireccion.Linea = -1    ' Lo inicializamos 
            If Not IsDBNull(dr("DireccionEmpresa")) Then
                If (dr("DireccionEmpresa").ToString() <> "") Then
                    btnOnOffDireccion.Valor = IIf(Len(dr("DireccionEmpresa")) > 0, True, False) ' Si es mayor que cero ponemos que sí queremos imprimirlo
                    btnOnOffDireccion.Linea = contLinea
                    contLinea += 1
                    ListaCabecera.Items.Add(dr("DireccionEmpresa"))           ' Cargamos el valor de Dirección en la lista
                End If
            End If


            ' ********************************************** POBLACIÓN *********************************************** '
            btnOnOffPoblacion.Valor = False ' Lo inicializamos a false
            btnOnOffPoblacion.Linea = -1    ' Lo inicializamos 
            If Not IsDBNull(dr("PoblacionEmpresa")) Then
                If (dr("PoblacionEmpresa").ToString() <> "") Then
                    btnOnOffPoblacion.Valor = IIf(Len(dr("PoblacionEmpresa")) > 0, True, False) ' Si es mayor que cero ponemos que sí queremos imprimirlo
                    btnOnOffPoblacion.Linea = contLinea
                    contLinea += 1
                    ListaCabecera.Items.Add(dr("PoblacionEmpresa"))           ' Cargamos el valor de Población en la lista
                End If
            End If


            ' ********************************************** PROVINCIA ********************************************** '
            btnOnOffProvincia.Valor = False ' Lo inicializamos a false
            btnOnOffProvincia.Linea = -1    ' Lo inicializamos 
            If Not IsDBNull(dr("ProvinciaEmpresa")) Then
                If (dr("ProvinciaEmpresa").ToString() <> "") Then
                    btnOnOffProvincia.Valor = IIf(Len(dr("ProvinciaEmpresa")) > 0, True, False) ' Si es mayor que cero ponemos que sí queremos imprimirlo
                    btnOnOffProvincia.Linea = contLinea
                    contLinea += 1
                    ListaCabecera.Items.Add(dr("ProvinciaEmpresa"))           ' Cargamos el valor de Provincia en la lista
                End If
            End If


            ' ********************************************** CIF *********************************************** '
            btnOnOffCIF.Valor = False ' Lo inicializamos a false
            btnOnOffCIF.Linea = -1    ' Lo inicializamos 
            If Not IsDBNull(dr("CifEmpresa")) Then
                If (dr("CifEmpresa").ToString() <> "") Then
                    btnOnOffCIF.Valor = IIf(Len(dr("CifEmpresa")) > 0, True, False) ' Si es mayor que cero ponemos que sí queremos imprimirlo
                    btnOnOffCIF.Linea = contLinea
                    contLinea += 1
                    ListaCabecera.Items.Add(dr("CifEmpresa"))           ' Cargamos el valor del Cif en la lista
                End If
            End If

            ' ********************************************** Web *********************************************** '
            btnOnOffWeb.Valor = False ' Lo inicializamos a false
            btnOnOffWeb.Linea = -1    ' Lo inicializamos 
            If Not IsDBNull(dr("WebEmpresa")) Then
                If (dr("WebEmpresa").ToString() <> "") Then
                    btnOnOffWeb.Valor = IIf(Len(dr("WebEmpresa")) > 0, True, False) ' Si es mayor que cero ponemos que sí queremos imprimirlo
                    btnOnOffWeb.Linea = contLinea
                    contLinea += 1
                    ListaCabecera.Items.Add(dr("WebEmpresa"))           ' Cargamos el valor de la Web en la lista
                End If
            End If

            ' ********************************************** Teléfono *********************************************** '
            btnOnOffTelefono.Valor = False ' Lo inicializamos a false
            btnOnOffTelefono.Linea = -1    ' Lo inicializamos 
            If Not IsDBNull(dr("TelefonoEmpresa")) Then
                If (dr("TelefonoEmpresa").ToString() <> "") Then
                    btnOnOffTelefono.Valor = IIf(Len(dr("TelefonoEmpresa")) > 0, True, False) ' Si es mayor que cero ponemos que sí queremos imprimirlo
                    btnOnOffTelefono.Linea = contLinea
                    contLinea += 1
                    ListaCabecera.Items.Add(dr("TelefonoEmpresa"))           ' Cargamos el valor de Telefono en la lista
                End If
            End If

            ' ********************************************** Email *********************************************** '
            btnOnOffEmail.Valor = False ' Lo inicializamos a false
            btnOnOffEmail.Linea = -1    ' Lo inicializamos 
            If Not IsDBNull(dr("EmailEmpresa")) Then
                If (dr("EmailEmpresa").ToString() <> "") Then
                    btnOnOffEmail.Valor = IIf(Len(dr("EmailEmpresa")) > 0, True, False) ' Si es mayor que cero ponemos que sí queremos imprimirlo
                    btnOnOffEmail.Linea = contLinea
                    contLinea += 1
                    ListaCabecera.Items.Add(dr("EmailEmpresa"))           ' Cargamos el valor de Email en la lista
                End If
            End If

            ' A null here leaves the switch at the False set above, so it gives the same result as
            ' the explicit Else on the next lines.
            If Not IsDBNull(dr("Desglose")) Then btnOnOffDesglose.Valor = dr("Desglose")
            If Not IsDBNull(dr("MostrarSubTotal")) Then btnSubTotal.Valor = dr("MostrarSubTotal")
            ' This must run after the stored subtotal flag is read. An active voucher always turns
            ' the subtotal off, whatever the database says.
            If ExisteValeActivo() Then btnSubTotal.Valor = False
            If Not IsDBNull(dr("CodigoBarras_Descripcion")) Then btnOnOffCodBarrasDesc.Valor = dr("CodigoBarras_Descripcion") Else btnOnOffCodBarrasDesc.Valor = False
            If Not IsDBNull(dr("VariasLineasDesc")) Then BtnOnOffVariasLineasDesc.Valor = dr("VariasLineasDesc") Else BtnOnOffVariasLineasDesc.Valor = False

            Herramientas2() ' Esto toca después

            ' ********************************************** Comentario arriba Factura Ticket *********************************************** '

            txtNomTicket.Text = IIf(IsDBNull(dr("Comentario_Empleado")), "", dr("Comentario_Empleado"))

            ' Null text columns become empty strings, so the text boxes never receive DBNull.
            txtEmpleado.Text = IIf(IsDBNull(dr("Comentario_Empleado_Textos")), "", dr("Comentario_Empleado_Textos"))

            ' ********************************************** Comentario arriba Factura A4 *********************************************** '

            txtCliente.Text = IIf(IsDBNull(dr("Comentario_Cliente")), "", dr("Comentario_Cliente"))
            txtDNI.Text = IIf(IsDBNull(dr("Comentario_DNI")), "", dr("Comentario_DNI"))
            txtDireccion.Text = IIf(IsDBNull(dr("Comentario_Direccion")), "", dr("Comentario_Direccion"))
            txtPoblacion.Text = IIf(IsDBNull(dr("Comentario_Poblacion")), "", dr("Comentario_Poblacion"))

            ' ********************************************** Fin Factura A4 *********************************************** '

            If (CaracteresPorLinea >= VAL_32) Then btnOnOffPUnitario.Valor = IIf(IsDBNull(dr("MostrarPUnit")), True, dr("MostrarPUnit")) Else btnOnOffPUnitario.Valor = False

            ' When the unit price column is hidden, the description stretches up to the total
            ' column, keeping a 10 px gap. For example, with the total at Left 300 and the
            ' description at Left 40, the width is 250.
            If btnOnOffPUnitario.Valor = False Then
                lbl_txtDescripcion.Width = lbl_txtTotal.Left - lbl_txtDescripcion.Left - 10

            Else
                lbl_txtDescripcion.Width = lbl_txtPUnit.Left - lbl_txtDescripcion.Left - 10
            End If

            ' Label56 is kept the same width as the description column so the two line up.
            Label56.Width = lbl_txtDescripcion.Width

            ' The column header and its label are hidden or shown together with the unit price
            ' switch.
            lbl_txtPUnit.Visible = btnOnOffPUnitario.Valor
            Label55.Visible = btnOnOffPUnitario.Valor

            ' A null literal-amount flag means the amount is not printed in words.
            btnOnOffTotalLetras.Valor = IIf(IsDBNull(dr("Imprimir_Cantidad_Literal")), False, dr("Imprimir_Cantidad_Literal"))
            txtFormaPago.Text = IIf(IsDBNull(dr("Forma_Pago")), "", dr("Forma_Pago"))
            txtImpuestosIncluidos.Text = IIf(IsDBNull(dr("Impuestos_Incluidos")), "", dr("Impuestos_Incluidos"))
            txtGracias.Text = IIf(IsDBNull(dr("Despedida")), "", dr("Despedida"))
            txtComentarioFinal.Text = IIf(IsDBNull(dr("Comentario_Fin_Factura")), "", dr("Comentario_Fin_Factura"))

            ' ********************************************** FIN Fin Factura A4 *********************************************** '

            txtUds.Text = IIf(IsDBNull(dr("Uds")), "", dr("Uds"))
            txtDescripcion.Text = IIf(IsDBNull(dr("Concepto")), "", dr("Concepto"))
            txtPUnit.Text = IIf(IsDBNull(dr("P_Unit")), "", dr("P_Unit"))
            txtTotal.Text = IIf(IsDBNull(dr("Importe")), "", dr("Importe"))

            txtTotalFinal.Text = IIf(IsDBNull(dr("Importe_Final_Col")), "", dr("Importe_Final_Col"))
            txtEntrega.Text = IIf(IsDBNull(dr("Entregado")), "", dr("Entregado"))
            txtCambio.Text = IIf(IsDBNull(dr("Cambio")), "", dr("Cambio"))

            txtNomImpuesto.Text = IIf(IsDBNull(dr("Nombre_Impuesto")), "", dr("Nombre_Impuesto"))
            txtBase.Text = IIf(IsDBNull(dr("Base_Imponible")), "", dr("Base_Imponible"))
            txtCuota.Text = IIf(IsDBNull(dr("Cuota")), "", dr("Cuota"))


            lblNumLineas.Text = dr("NumeroLineas") 'Actualizamos el número de líneas de la vista previa
            ' A null value counts as False.
            DatosEmpresaBooleans = IIf(IsDBNull(dr("DatosEmpresa_Online")), False, dr("DatosEmpresa_Online"))
            ' ********************************************** Fin Factura A4 *********************************************** '

            Cargar_Facturar_A4()  ' Cargamos los datos de Facturar A4 en su sitio
            dr.Close()
        End If

        ' These text loads run whether or not a company row was found.
        Cargar_TextoGirosCabecera()
        Cargar_TextoGirosPromociones()
        Cargar_TextoGirosPie()
        Cargar_TextoGirosPago()
        Cargar_TextosAdicionales()

        Dim sql As String

        sql = "SELECT * FROM ComentariosExtra"
        dr = cn.ConsultaBD_DataTableReader(sql)

        ' The barcode switch is on whenever ComentariosExtra holds at least one row. The row
        ' contents are not checked.
        If (dr.Read() = True) Then
            btnOnOffCodBarras.Valor = True
        Else
            btnOnOffCodBarras.Valor = False
        End If

        dr.Close()

        ' Data protection is on only when a row with this exact name is also marked active.
        ' Inactive rows are ignored.
        sql = "SELECT * FROM Protecciones WHERE Nombre_BandaMagnetica='Protección_Datos' And Activo=True"
        dr = cn.ConsultaBD_DataTableReader(sql)

        If dr.Read() = True Then
            BtnOnOffProteccionDeDatos.Valor = True
        Else
            BtnOnOffProteccionDeDatos.Valor = False
        End If

        dr.Close()

        ' This runs after all the text loads above have filled their fields.
        GirosFaltaCentradoBils()

        'CONSULTAS DE IMAGEN Y CODIGO QR
        cargarImagen()

        'Codigo QR
        BtnOnOffCodQR.Valor = MostrarCodQR(cn)

    End Sub

End Class
