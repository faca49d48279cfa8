' Builds the rows for a delivery-note report of one sale (NumeroVentaImprimir) from the database.
' A first query loads the sale's lines into DatosListados rows and adds up running totals. The
' footer template is picked from flags found in those lines. A header query then copies the
' customer, payment, numbering and total fields onto every line row. A grouped query fills the
' tax-breakdown subreport rows, and translated footer labels are applied last. The results go to
' the shared fields listaResultado, listaSubInforme and TieneIRPF.
Imports System.IO
Imports ThoughtWorks.QRCode.Codec
Imports System.Drawing.Imaging
Imports Redimensionar
Imports Impresion

Partial Public Class GenerarListado


    Public Sub CrearListadoNotaEntrega()
        Dim TextoCabecera = textoCabeceraNotaEntrega
        Dim SubTituloALetras As Boolean = False
        Dim esCabeceraServicio As Boolean = False
        Dim listaDatos As New List(Of DatosListados)
        Dim tituloLineaEntrega As String = ""
        Dim importeIRPF As Double = 0
        Dim importeIGIC As Double = 0
        Dim importeTotal As Double = 0
        Dim importeTotalSinIRPF As Double = 0
        Dim datosEnvioPropios As Boolean = False

        ' Quotes (esPresupuesto) read from the history tables; every other sale reads from the
        ' live sale tables. The header and line queries below all use this choice.
        Dim tablaCabecera As String = Ficheros.FicherosTablas.TablaVentasHistorico
        Dim tablaLineas As String = Ficheros.FicherosTablas.TablaVentasLineasHistorico
        If Not esPresupuesto Then
            tablaCabecera = Ficheros.FicherosTablas.TablaVentas
            tablaLineas = Ficheros.FicherosTablas.TablaVentasLineas
        End If
        ' Decides which columns fill the bank fields in the fallback branch further down: the
        ' plain iban/swift/web columns, or the ones with the Banco suffix.
        datosEnvioPropios = UsarDatosEnvio()
        Dim ClienteNacional As String = "N"

        ' Only the customer's country is upper-cased, so NACIONAL_SUFIJO must be stored in upper
        ' case for the match. The "X"/"N" flag is copied to every row as Texto36.
        If UCase(paisCliente) = ConstantesSistema.NACIONAL_SUFIJO Then
            ClienteNacional = "X"
        End If

        ' Used as a Boolean from here on. When it is true, carriage is removed from the totals.
        ' When it is false, carriage is added to each line amount and the subreport sums
        ' precio_kilo_sin_iva instead of precio_sin_iva.
        idClienteDesgloseIVA = obtenerClienteDesgloseIVA(tablaCabecera, NumeroVentaImprimir)
        Dim consulta = "SELECT " & tablaLineas & ".linea, " & tablaLineas & ".idMaterial, " & tablaLineas & ".descripcion, " & tablaLineas & ".observacionesLinea, " & tablaLineas & ".unidades, " & tablaLineas & ".medidaVenta, " & tablaLineas & ".precio, " & tablaLineas & ".precio_sin_iva, descuentoLinea, importeDescuentoLinea, precioFinal, importeIVALinea, precioSinIVATrasDto, importeDtoPieza, importeDtoPeso, precioTrasDtoPieza, precioTrasDtoPeso, idEscandallo, idAlbaranEntrada, importePortes, " & tablaLineas & ".medidas_ancho, medidas_ancho_cm, medidas_largo"
        If Not esPresupuesto Then
            ' These four columns are only selected for non-quote sales. The loop reads them only
            ' under the same Not esPresupuesto guard, and any other read of them would fail for
            ' quotes.
            consulta = consulta & ", temporada, numCajas, alto, variedad"
        End If
        consulta = consulta & " FROM " & tablaLineas & " WHERE " & tablaLineas & ".idVenta = " & NumeroVentaImprimir
        ' The customer filter applies only when idCliente is not negative. The shop filter is
        ' nested inside it, so a shop value is ignored when there is no customer filter. The same
        ' pattern is repeated for the header and subreport queries.
        If bdConexion.idCliente > -1 Then
            consulta = consulta & " AND " & tablaLineas & ".idCliente = " & bdConexion.idCliente
            If bdConexion.tienda > -1 Then consulta = consulta & " AND " & tablaLineas & ".tiendaCliente = " & bdConexion.tienda
        End If
        Dim DtReader As Data.DataTableReader = bdConexion.ConsultaBD_DataTableReader(consulta)

        Do While DtReader.Read()
            Dim newDatos As New DatosListados()
            newDatos.Numerico1 = NumeroVentaImprimir
            newDatos.Texto18 = DtReader("linea")
            newDatos.Texto19 = DtReader("idMaterial")


            ' Both flags only latch: once any line matches, they stay True for the rest of the
            ' sale. They later choose the footer template and header text.
            If Not esCabeceraServicio Then
                If DtReader("idMaterial").ToString.Contains(ConstantesSistema.CODIGO_SERVICIO_SISTEMA) Then esCabeceraServicio = True
            End If

            If Not SubTituloALetras Then
                If UCase(DtReader("idMaterial")).ToString.Contains(RecursosTextosImpresion.CLIENTE) Then SubTituloALetras = True
            End If

            newDatos.Numerico2 = DtReader("medidas_ancho")
            newDatos.Numerico3 = DtReader("medidas_ancho_cm")
            newDatos.Numerico4 = DtReader("medidas_largo")
            newDatos.Numerico5 = DtReader("unidades")
            newDatos.Numerico6 = DtReader("medidaVenta")

            ' Without the VAT breakdown, each line's amount shown in Numerico6 includes its own
            ' carriage. For example, medidaVenta 10 with importePortes 2 is shown as 12.
            If Not idClienteDesgloseIVA Then newDatos.Numerico6 = DtReader("medidaVenta") + DtReader("importePortes")

            newDatos.Texto30 = ""
            ' Texto30 is built from the season and box count first, and then from the calibre and
            ' variety. When alto is present, the calibre text replaces the season text instead of
            ' adding to it.
            If Not esPresupuesto Then
                If Not IsDBNull(DtReader("temporada")) Then
                    newDatos.Texto30 = RecursosTextosImpresion.Temporada & DtReader("temporada")
                    If Not IsDBNull(DtReader("numCajas")) Then newDatos.Texto30 = newDatos.Texto30 & " - " & DtReader("numCajas")
                End If
                If Not IsDBNull(DtReader("alto")) Then
                    newDatos.Texto30 = " " & RecursosTextosImpresion.Calibre & DtReader("alto")
                    If Not IsDBNull(DtReader("variedad")) Then newDatos.Texto30 = newDatos.Texto30 & " - " & DtReader("variedad")
                End If
            End If

            ' Running totals: importeIGIC sums medidaVenta, importeTotalSinIRPF sums
            ' medidas_largo, and importeTotal sums both. For lines (10, 2.1) and (20, 4.2) this
            ' gives 30, 6.3 and 36.3. These totals are copied to every row once the header has
            ' been read.
            importeIGIC = importeIGIC + DtReader("medidaVenta")

            importeTotal = importeTotal + (DtReader("medidaVenta") + DtReader("medidas_largo"))

            importeTotalSinIRPF = importeTotalSinIRPF + DtReader("medidas_largo")
            listaDatos.Add(newDatos)

        Loop
        DtReader.Close()

        ' The default footer template is used unless a logo file named by logoInformeUsar exists
        ' under logosInformes.
        Dim archivoPie As String = Application.StartupPath & "\ImpresionReportes\" & "lineasPie_sin_logo_A_ancho.rdlc"

        If Not IsDBNull(logoInformeUsar) OrElse logoInformeUsar.Length > 0 Then
            If File.Exists(Application.StartupPath & "/logosInformes/" & logoInformeUsar) Then
                archivoPie = Application.StartupPath & "/logosInformes/" & logoInformeUsar
            End If
        End If

        ' For customer id 1, one of the three fixed templates always replaces the choice above,
        ' including any logo file. A service line takes priority over the customer-letters flag,
        ' and each of the two also sets its own header text.
        If bdConexion.idCliente = 1 Then
            If esCabeceraServicio Then
                archivoPie = Application.StartupPath & "\ImpresionReportes\lineasPie_servicio_sin_logo_A_ancho.rdlc"
                TextoCabecera = RecursosTextosImpresion.CabeceraAnticipoCliente
            ElseIf SubTituloALetras Then
                archivoPie = Application.StartupPath & "\ImpresionReportes\lineasPie_cliente_sin_logo_A_ancho.rdlc"
                TextoCabecera = RecursosTextosImpresion.CabeceraFactura
            Else
                archivoPie = Application.StartupPath & "\ImpresionReportes\lineasPie_sin_logo_A_ancho.rdlc"
            End If
        End If

        consulta = "SELECT *, " & tablaCabecera & ".porcentajeIRPF," & tablaCabecera & ".baseDctoGlobal," & tablaCabecera & ".baseIGIC," & tablaCabecera & ".porcentajeIGIC," & tablaCabecera & ".porcentajeRecargoFinanciero," & tablaCabecera & ".precioBaseRecargoFinanciero," & tablaCabecera & ".importePortes, " & tablaCabecera & ".idFactura, " & tablaCabecera & ".nombreCliente, " & tablaCabecera & ".cabeceraNotaEntrega,  " & tablaCabecera & ".fecha, " & tablaCabecera & ".observVentas, " & tablaCabecera & ".dctoPP_importe, " & tablaCabecera & ".dctoPP_base, " & tablaCabecera & ".dctoPP_porcentaje, " & tablaCabecera & ".vencimientoRepresentantes, " & tablaCabecera & ".idPlazoPago, " & tablaCabecera & ".idContacto, " & tablaCabecera & ".dir_envio, " & tablaCabecera & ".idClienteDireccionEnvio FROM " & tablaCabecera & " WHERE " & tablaCabecera & ".idVenta = " & NumeroVentaImprimir
        If bdConexion.idCliente > -1 Then
            consulta = consulta & " AND " & tablaCabecera & ".idCliente = " & bdConexion.idCliente
            If bdConexion.tienda > -1 Then consulta = consulta & " AND " & tablaCabecera & ".tiendaCliente = " & bdConexion.tienda
        End If
        DtReader = bdConexion.ConsultaBD_DataTableReader(consulta)

        ' If no header row matches, the line rows keep only their line fields. They are still
        ' published as the result at the end.
        If DtReader.Read Then

            ' IGIC is checked after IRPF. When porcentajeIGIC is nonzero, it replaces both the
            ' title and the percentage held in importeIRPF, so IGIC wins when both are set.
            If Not IsDBNull(DtReader("porcentajeIRPF")) Then
                If DtReader("porcentajeIRPF") <> 0 Then
                    tituloLineaEntrega = "BASE " & ConstantesSistema.IMPUESTO_IRPF
                    importeIRPF = DtReader("porcentajeIRPF")
                End If
            End If

            If Not IsDBNull(DtReader("porcentajeIGIC")) Then
                If DtReader("porcentajeIGIC") <> 0 Then
                    tituloLineaEntrega = "BASE IGIC"
                    importeIRPF = DtReader("porcentajeIGIC")

                End If
            End If

            ' With the VAT breakdown, the header carriage is subtracted once from the summed
            ' totals, and the IGIC base is rounded to decimalesImportes. For example, totals 36.3
            ' and 30 with carriage 5 become 31.3 and 25.
            If idClienteDesgloseIVA Then
                importeTotal = importeTotal - DtReader("importePortes")
                importeIGIC = Math.Round(importeIGIC - DtReader("importePortes"), decimalesImportes, MidpointRounding.AwayFromZero)
            End If

            ' Every line row gets the same header, total and payment values, so the report can
            ' read them from any row. The values depend only on the single header row, which is
            ' why they are repeated for each line.
            For Each resultado In listaDatos
                resultado.Texto31 = IIf(idClienteDesgloseIVA, "S", ConstantesSistema.Vacio)
                resultado.Numerico30 = decimalesImportes 'DECIMALES IMPORTES 
                resultado.Numerico7 = importeTotal
                resultado.Numerico8 = importeTotalSinIRPF
                resultado.Numerico9 = importeIGIC
                resultado.Numerico10 = DtReader("importePortes")
                resultado.Numerico11 = DtReader("dctoPP_importe")
                resultado.Texto21 = tituloLineaEntrega
                resultado.Numerico20 = importeIRPF
                resultado.Fecha1 = DtReader("fecha")
                resultado.Texto20 = textoPie
                ' A positive prompt-payment base means the payment details are filled in.
                ' Otherwise the form of payment is printed as "CONTADO" and all the bank fields
                ' are blanked.
                If DtReader("dctoPP_base") > 0 Then
                    Dim textoValor = ""
                    Dim textoModoPago = ""
                    Dim textoIban = ""
                    Dim textoSwift = ""
                    Dim textoBanco = ""
                    Dim textoTlfBanco = ""
                    Dim textoFaxBanco = ""
                    Dim textoEmailBanco = ""
                    Dim textoWEb = ""
                    Dim mostrarDatos As Boolean = False
                    ' When this option is on, the extra payment query runs again for each line
                    ' row, because it sits inside the row loop. If it returns a row, its values
                    ' replace the header's payment columns entirely.
                    If usarDatosFormaPagoEnvio Then
                        Dim consultaDatos As String = CONST_LITERAL_CABECERA_DATOSENVIO & NumeroVentaImprimir & CONST_LITERAL_FIN_DATOSENVIO
                        Dim DtReaderAux As Data.DataTableReader = bdConexion.ConsultaBD_DataTableReader(consultaDatos)
                        If DtReaderAux.Read Then
                            textoValor = IIf(IsDBNull(DtReaderAux("formaPago")), "", DtReaderAux("formaPago"))
                            textoIban = IIf(IsDBNull(DtReaderAux("iban")), "", DtReaderAux("iban"))
                            textoSwift = IIf(IsDBNull(DtReaderAux("swift")), "", DtReaderAux("swift"))
                            textoWEb = IIf(IsDBNull(DtReaderAux("web")), "", DtReaderAux("web"))
                            textoBanco = IIf(IsDBNull(DtReaderAux("banco")), "", DtReaderAux("banco"))
                            textoTlfBanco = IIf(IsDBNull(DtReaderAux("telefono")), "", DtReaderAux("telefono"))
                            textoEmailBanco = IIf(IsDBNull(DtReaderAux("email")), "", DtReaderAux("email"))
                            textoFaxBanco = IIf(IsDBNull(DtReaderAux("fax")), "", DtReaderAux("fax"))
                            textoModoPago = IIf(IsDBNull(DtReaderAux("modoPago")), "", DtReaderAux("modoPago"))
                            mostrarDatos = True
                        End If
                        DtReaderAux.Close()
                    End If
                    If mostrarDatos Then
                        resultado.Texto8 = textoValor
                        resultado.Texto9 = textoBanco
                        resultado.Texto10 = textoIban
                        resultado.Texto11 = textoTlfBanco
                        resultado.Texto12 = textoFaxBanco
                        resultado.Texto13 = textoEmailBanco
                        resultado.Texto14 = textoSwift
                        resultado.Texto15 = textoWEb
                        resultado.Texto45 = textoModoPago
                    Else
                        ' This is the fallback when there is no separate payment row: the form of
                        ' payment, bank and telephone come from the header query's SELECT *
                        ' columns. The remaining bank fields then depend on datosEnvioPropios.
                        resultado.Texto8 = IIf(IsDBNull(DtReader("formaPago")), "", DtReader("formaPago"))
                        resultado.Texto9 = IIf(IsDBNull(DtReader("banco")), "", DtReader("banco"))
                        resultado.Texto11 = IIf(IsDBNull(DtReader("telefono")), "", DtReader("telefono"))
                        If datosEnvioPropios Then
                            resultado.Texto10 = IIf(IsDBNull(DtReader("iban")), "", DtReader("iban"))
                            resultado.Texto12 = IIf(IsDBNull(DtReader("swift")), "", DtReader("swift"))
                            resultado.Texto13 = IIf(IsDBNull(DtReader("fax")), "", DtReader("fax"))
                            resultado.Texto14 = IIf(IsDBNull(DtReader("email")), "", DtReader("email"))
                            resultado.Texto15 = IIf(IsDBNull(DtReader("web")), "", DtReader("web"))
                            resultado.Texto40 = IIf(IsDBNull(DtReader(ConstantesSistema.CAMPO_IBAN)), "", DtReader("iban"))
                            resultado.Texto41 = IIf(IsDBNull(DtReader("ncc")), "", DtReader("ncc"))
                            resultado.Texto42 = IIf(IsDBNull(DtReader("ncc2")), "", DtReader("ncc2"))
                            Dim texto_alternativo_forma As String = IIf(IsDBNull(DtReader("texto_alternativo_forma")), "", DtReader("texto_alternativo_forma"))
                            Dim texto_alternativo_banco As String = IIf(IsDBNull(DtReader("texto_alternativo_banco")), "", DtReader("texto_alternativo_banco"))

                            ' Non-empty alternative texts replace the form-of-payment text and the
                            ' bank telephone field already set just above.
                            If texto_alternativo_forma.Length > 0 Then resultado.Texto8 = texto_alternativo_forma
                            If texto_alternativo_banco.Length > 0 Then resultado.Texto11 = texto_alternativo_banco
                        Else
                            resultado.Texto10 = IIf(IsDBNull(DtReader("ibanBanco")), "", DtReader("ibanBanco"))
                            resultado.Texto12 = IIf(IsDBNull(DtReader("fax")), "", DtReader("fax"))
                            resultado.Texto13 = IIf(IsDBNull(DtReader("emailBanco")), "", DtReader("emailBanco"))
                            resultado.Texto14 = IIf(IsDBNull(DtReader("swiftBanco")), "", DtReader("swiftBanco"))
                            resultado.Texto15 = IIf(IsDBNull(DtReader("webBanco")), "", DtReader("webBanco"))
                            resultado.Texto40 = IIf(IsDBNull(DtReader("ibanBanco")), "", DtReader("ibanBanco"))
                            resultado.Texto41 = IIf(IsDBNull(DtReader("nccBanco")), "", DtReader("nccBanco"))
                            resultado.Texto42 = IIf(IsDBNull(DtReader("ncc2Banco")), "", DtReader("ncc2Banco"))
                        End If
                        resultado.Texto45 = IIf(IsDBNull(DtReader("modoPago")), "", DtReader("modoPago"))
                    End If
                Else
                    resultado.Texto8 = "CONTADO"
                    resultado.Texto9 = ""
                    resultado.Texto10 = ""
                    resultado.Texto11 = ""
                    resultado.Texto12 = ""
                    resultado.Texto13 = ""
                    resultado.Texto14 = ""
                    resultado.Texto15 = ""
                End If
                resultado.Texto16 = "NotaEntrega"
                resultado.Texto1 = IIf(TextoCabecera.Length = 0, "NOTA DE ENTREGA", TextoCabecera)
                resultado.Texto2 = IIf(nombreCliente.Length = 0, "CLIENTE", nombreCliente)
                resultado.Texto7 = IIf(nifCliente.Length = 0, "NIF", nifCliente)
                resultado.Texto3 = IIf(direccionCliente.Length = 0, "DIRECCION", direccionCliente)
                resultado.Texto6 = IIf(poblacionCliente.Length = 0, "POBLACION", poblacionCliente)
                resultado.Texto4 = IIf(direccion2Cliente.Length = 0, "", direccion2Cliente)
                resultado.Texto5 = IIf(codigoPostalCliente.Length = 0, "C.P.", codigoPostalCliente)
                resultado.Texto25 = IIf(paisCliente.Length = 0, "", paisCliente)
                resultado.Texto26 = IIf(provinciaCliente.Length = 0, "", provinciaCliente)
                resultado.Texto27 = IIf(telefonoCliente.Length = 0, "", telefonoCliente)
                resultado.Texto34 = coloresInforme
                resultado.Texto35 = archivoPie
                resultado.Texto36 = ClienteNacional
                ' Texto17 builds the document number prefix: an optional "year/" followed, for
                ' non-quotes, by the series and zero padding.
                resultado.Texto17 = IIf(mostrarAnioEnNumero, Year(DtReader("fecha")) & "/", "")
                If Not esPresupuesto Then
                    resultado.Texto17 = resultado.Texto17 & serieVenta
                    If resultado.Texto17.Length > 0 Then
                        resultado.Texto17 = resultado.Texto17 & "/"
                        ' Str puts a leading space before a positive number, so the loop adds 9
                        ' minus the digit count in zeros. For example, sale 123 gives " 123"
                        ' (length 4), so i runs from 0 to 4 and five zeros are added. The sale
                        ' number itself is not appended here.
                        For i = 0 To 8 - Str(NumeroVentaImprimir).Length
                            resultado.Texto17 = resultado.Texto17 & "0"
                        Next
                    End If
                End If
                resultado.Texto22 = textoRegistro
                resultado.Texto28 = textoAdicional
                resultado.Numerico29 = anchoLogo
                resultado.Numerico28 = altoLogo
                ' Only quotes show the validity period, added after the registry text.
                If esPresupuesto AndAlso Not IsDBNull(DtReader("validezPresupuesto")) Then
                    resultado.Texto22 = resultado.Texto22 & " - Validez: " & DtReader("validezPresupuesto")
                End If
                If observacionesPie.Length > 0 Then
                    resultado.Memo1 = observacionesPie
                End If
            Next

        End If

        ' Subreport rows hold one total per IGIC percentage and sales type, ordered by percentage.
        ' The net base sums precio_kilo_sin_iva when there is no VAT breakdown and precio_sin_iva
        ' when there is one.
        Dim listaSubDatos As New List(Of DatosListados)
        If Not idClienteDesgloseIVA Then
            consulta = "SELECT porcentajeIGIC, idFormaVenta, SUM(precio_kilo_sin_iva * unidades) as TotalSinIva, SUM(importeIVALinea) as TotalIva FROM " & tablaLineas & " WHERE idVenta = " & NumeroVentaImprimir
        Else
            consulta = "SELECT porcentajeIGIC, idFormaVenta, SUM(precio_sin_iva * unidades) as TotalSinIva, SUM(importeIVALinea) as TotalIva FROM " & tablaLineas & " WHERE idVenta = " & NumeroVentaImprimir
        End If

        If bdConexion.idCliente > -1 Then
            consulta = consulta & " AND " & tablaLineas & ".idCliente = " & bdConexion.idCliente
            If bdConexion.tienda > -1 Then consulta = consulta & " AND " & tablaLineas & ".tiendaCliente = " & bdConexion.tienda
        End If

        consulta = consulta & " GROUP BY porcentajeIGIC, idFormaVenta ORDER BY porcentajeIGIC"

        DtReader = bdConexion.ConsultaBD_DataTableReader(consulta)

        Do While DtReader.Read()
            Dim newDatos As New DatosListados()
            newDatos.Numerico1 = DtReader("porcentajeIGIC")
            newDatos.Numerico2 = DtReader("idFormaVenta")
            newDatos.Numerico3 = DtReader("TotalSinIva")
            newDatos.Numerico4 = DtReader("TotalIva")
            newDatos.Texto34 = coloresInforme
            newDatos.Numerico30 = decimalesImportes 'DECIMALES IMPORTES
            listaSubDatos.Add(newDatos)
        Loop
        cerrarConexion()

        ' This loop runs after all header values have been set. Its translated labels therefore
        ' replace the earlier values of Texto31, Texto40 to Texto42 and Texto45 on every row.
        For Each resultado In listaDatos ' obtenemos los textos traducidos del pie
            resultado.Texto48 = traducirTexto(bdConexion, "baseIVA1")
            resultado.Texto51 = traducirTexto(bdConexion, "baseIVA2")
            resultado.Texto29 = traducirTexto(bdConexion, "baseIVA")
            resultado.Texto31 = traducirTexto(bdConexion, "baseIVA1C")
            resultado.Texto52 = traducirTexto(bdConexion, "baseIVA2C")
            resultado.Texto53 = traducirTexto(bdConexion, "baseIVAC")
            resultado.Texto45 = traducirTexto(bdConexion, "dctoFinancieroP")
            resultado.Texto44 = traducirTexto(bdConexion, "traduccionIVA")
            resultado.Texto47 = traducirTexto(bdConexion, "basePortes")
            resultado.Texto46 = traducirTexto(bdConexion, "traduccionDDP")
            resultado.Texto37 = traducirTexto(bdConexion, "cuota1E")
            resultado.Texto38 = traducirTexto(bdConexion, "cuota1F")
            resultado.Texto39 = traducirTexto(bdConexion, "variosPagos")
            resultado.Texto40 = traducirTexto(bdConexion, "infoPago2")
            resultado.Texto43 = traducirTexto(bdConexion, "vtoCuota2")
            resultado.Texto41 = traducirTexto(bdConexion, "cuota2")
            resultado.Texto42 = traducirTexto(bdConexion, "infoPago")
            resultado.Texto50 = traducirTexto(bdConexion, "totalPortesPie")
        Next

        ' The method's results are handed over through shared fields instead of a return value.
        ' TieneIRPF is only ever set to True here, and an IGIC percentage also triggers it because
        ' that percentage is stored in importeIRPF.
        listaResultado = listaDatos
        listaSubInforme = listaSubDatos
        If importeIRPF <> 0 Then
            TieneIRPF = True
        End If

    End Sub


End Class
