' Builds the data rows for a workshop budget or invoice report for the sale in NumeroVentaImprimir
' and leaves them in the shared fields listaResultado, listaSubInforme, listaObservaciones and
' TieneIRPF. A first query gives the header rows and running totals. A second single-row query
' supplies the values copied onto every header row: customer, shipping, vehicle, numbering and
' observations. A third query gives the line items for the subreport. After that, refund lines or
' observations are added, invoices get their TicketBAI memo and QR image, and translated labels
' are set. The method relies on class state set beforehand, such as esPresupuesto, conexion,
' decimales and the textoCabecera fields.
Imports ConexionBD.ConexionBD
Imports System.IO
Imports Configuracion
Imports System.Data.Common
Imports System.Data.SqlClient
Imports Utilidades.Miscelanea
Imports System.Runtime.InteropServices
Imports ThoughtWorks.QRCode.Codec

Partial Public Class GenerarListado

    ''' <summary>
    ''' Returns nothing; its output is assigned to listaResultado and listaSubInforme at the end.
    ''' listaObservaciones is only appended to here and never cleared, so anything already in it
    ''' stays ahead of the new lines.
    ''' </summary>
    Public Sub CrearListadoPresupuestoTalleres()

        Dim listado As New List(Of DatosListados)
        ' Starts from the company's share-capital text and ends up in Texto1 of every row. For
        ' client 1 with a TBAI reference it is replaced further down.
        Dim infoCapitalSocia As String = capitalSocial
        Dim infoPie As String = ""
        ' Taken from texto9 or texto10 of the second query. If it is non-zero at the end,
        ' TieneIRPF is set.
        Dim porcentajeIRPF As Double = 0
        ' These three accumulators are summed over the rows of the first query. They are then
        ' copied unchanged into Numerico9, Numerico7 and Numerico8 of every header row.
        Dim baseImpobilbeTotal As Double = 0
        Dim irpfTotal As Double = 0
        Dim totalFacturaTotal As Double = 0
        Dim fechaCreacionPresupuesto As Date = Now
        Dim observacionesServicio As String = ""
        Dim observacionesReparacion As String = ""
        Dim numeroVentasTickectBaiDatosVehiculoPresupuestoTaller = ""
        Dim numeroVentasMultiPedido = ""
        If esPresupuesto = False Then
            numeroVentasTickectBaiDatosVehiculoPresupuestoTaller = ""
            numeroVentasMultiPedido = ""
        End If
        ' This is only evaluated for budgets, so for invoices it stays False and the second
        ' address branch below is taken.
        Dim usarDireccionesEnvio As Boolean = False
        If esPresupuesto = True Then
            usarDireccionesEnvio = UsarDatosEnvio()
        End If

        ' The comparison ignores case through UCase, so "eur" also gives "Caja". The value is
        ' stored in Texto36 of every row.
        Dim tipoDocumento As String = "Presupuesto"
        If UCase(codigoDivisa) = "EUR" Then
            tipoDocumento = "Caja"
        End If

        For jm As Integer = 0 To jm < 3000

        Next
        ' pie decides how IVA and retention are combined. When it is False, a row's Numerico6 also
        ' includes Numerico7. When it is True, Numerico7 is subtracted from the totals and the
        ' subreport line amount becomes precio times cantidad.
        pie = LeerValoresDefectoEmpresa(numeroVentasTickectBaiDatosVehiculoPresupuestoTaller, NumeroVentaImprimir)
        Dim sql As String

        ' Numerico2 to Numerico6 are wrapped in isnull(...,0), so the reader returns 0 instead of
        ' DBNull for them. This matters because they are added as numbers in the loop below.
        sql = "Select x.Numerico1" + numeroVentasMultiPedido + "X.Texto18" + numeroVentasMultiPedido + "x.texto19" + numeroVentasMultiPedido + _
                "isnull(x.Numerico2,0) As Numerico2" + numeroVentasMultiPedido + "isnull(x.Numerico3,0) As Numerico3" + numeroVentasMultiPedido + "isnull(x.Numerico4,0) As Numerico4" + numeroVentasMultiPedido + _
                "isnull(x.Numerico5,0) As Numerico5" + numeroVentasMultiPedido + "isnull(x.Numerico6,0) As Numerico6" + numeroVentasMultiPedido
        ' The consent-version columns are requested only for invoices. The loop reads them only
        ' under the same condition, so budgets never touch them.
        If esPresupuesto = False Then

            sql = sql + "x.Texto24, x.Texto25, x.Texto26"

        End If

        ' The sale number is concatenated directly after "vs.numero", so the text of
        ' NumeroVentaImprimir forms the rest of the condition.
        sql = sql + " FROM " + numeroVentasMultiPedido + numeroVentasMultiPedido + " WHERE vs.numero " & NumeroVentaImprimir

        ' A value of -1 in idCliente means no client filter. The store filter is added only inside
        ' the client filter, so a store without a client is ignored. The same pattern is repeated
        ' for every later query.
        If conexion.idCliente > -1 Then
            sql = sql + " and " + numeroVentasMultiPedido + ".idCliente = " + conexion.idCliente.ToString
            If conexion.tienda > -1 Then
                sql = sql + " and " + numeroVentasMultiPedido + ".idTiendaVenta = " + conexion.tienda.ToString
            End If
        End If

        Dim rs As DataTableReader = conexion.ConsultaBD_DataTableReader(sql)
        Dim rsTicketBaiPresupuesto As DataTableReader
        Dim sqlTicketBaiPresupuesto As String
        ' Becomes True once any row's Texto18 contains "TBAI". It later picks the signature image
        ' for client 1.
        Dim contieneTicketBai As Boolean = False

        While rs.Read
            Dim datosListados As New DatosListados

            ' Numerico1 is the sale number being printed, not a column from the query.
            datosListados.Numerico1 = NumeroVentaImprimir
            datosListados.Texto18 = rs("numero")
            datosListados.Texto19 = rs("Texto18")

            If contieneTicketBai = False Then
                If rs("Texto18").ToString.Contains("TBAI") Then
                    contieneTicketBai = True
                End If
            End If

            datosListados.Numerico2 = rs("Numerico2")
            datosListados.Numerico3 = rs("Numerico3")
            datosListados.Numerico4 = rs("Numerico4")
            datosListados.Numerico5 = rs("Numerico5")
            datosListados.Numerico6 = rs("Numerico6")
            ' With pie False, the row shows IVA plus Numerico7. The totals below still add the raw
            ' Numerico6, not this adjusted value.
            If pie = False Then
                datosListados.Numerico6 = rs("Numerico6") + rs("Numerico7")

            End If
            datosListados.Texto30 = ""

            ' Texto30 is built from the consent versions. If Texto26 is present, it replaces the
            ' Texto24 text instead of adding to it. Example: Texto24 = 2, Texto25 = 3 and no
            ' Texto26 gives "Versión suscrita por RGPD: 2, Versión Clausula RRGPD 3". Adding
            ' Texto26 = 5 gives "Versión Política de privacidad 5, Versión Clausula RRGPD 3".
            If esPresupuesto = False Then

                If Not IsDBNull(rs("Texto24")) Then

                    datosListados.Texto30 = "Versión suscrita por RGPD: " & rs("Texto24")

                    If Not IsDBNull(rs("Texto25")) Then
                        datosListados.Texto30 = datosListados.Texto30 + ", Versión Clausula RRGPD " & rs("Texto25")

                    End If

                End If

                If Not IsDBNull(rs("Texto26")) Then
                    datosListados.Texto30 = "Versión Política de privacidad " & rs("Texto26")

                    If Not IsDBNull(rs("Texto25")) Then
                        datosListados.Texto30 = datosListados.Texto30 + ", Versión Clausula RRGPD " & rs("Texto25")

                    End If
                End If

            End If

            ' Example with two rows, Numerico6 of 10 and 5 and Numerico4 of 100 and 50: the base
            ' becomes 15, irpfTotal becomes 165 and totalFacturaTotal becomes 150.
            baseImpobilbeTotal = baseImpobilbeTotal + rs("Numerico6")
            irpfTotal = irpfTotal + (rs("Numerico6") + rs("Numerico4"))
            totalFacturaTotal = totalFacturaTotal + rs("Numerico4")

            listado.Add(datosListados)

        End While

        rs.Close()

        For jm As Integer = 0 To jm < 3000

        Next

        Dim nombreAseguradora As String = ""

        ' This is the default signature. It is replaced by ficheroFirma only if that file exists
        ' in the imagenes folder.
        Dim rutaFirma As String = Application.StartupPath + "\imagenes\firmaJefeDespacho.jpg"

        If Not IsDBNull(ficheroFirma) OrElse ficheroFirma.Length > 0 Then
            If File.Exists(Application.StartupPath + "\imagenes\" + ficheroFirma) Then

                rutaFirma = Application.StartupPath + "\imagenes\" + ficheroFirma

            End If
        End If

        ' For client 1 these paths win over any ficheroFirma. The choice depends on whether a TBAI
        ' reference was seen in the first query.
        If conexion.idCliente = 1 Then
            If contieneTicketBai = True Then
                rutaFirma = Application.StartupPath + "\imagenes\Firma.bmp"
                infoCapitalSocia = "IVA INCLUIDO"
            Else
                rutaFirma = Application.StartupPath + "\imagenes\FirmaSinTicketBai.jpg"
            End If

        End If

        ' Second query, one aggregated row per sale. Numerico5 adds the line and header bases, IVA
        ' and equivalence surcharges, then subtracts porcentajeRetencion percent of the line base
        ' plus the line surcharge base. Example: a line base of 100, IVA of 21 and retention of
        ' 15, with nothing else, gives 100 + 21 - 15 = 106.
        sql = "Select x.Numerico1" & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & "X.Texto18" & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & "x.texto19" & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & _
            "isnull(x.Numerico2,0) As Numerico2" & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & "isnull(x.Numerico3,0) As Numerico3" & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & "isnull(x.Numerico4,0) As Numerico4" & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & _
            "isnull(x.Numerico5,0) As Numerico5" & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & "isnull(x.Numerico6,0) As Numerico6" & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & _
             "x.Texto24" & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & "x.Texto25" & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & "x.Texto26 " & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & " From (" & _
             IIf(esPresupuesto, numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & "", "") & IIf(Not esPresupuesto, "", "") & _
             "SELECT vs.numero as numero, isnull(vs.RefCliente,'') AS Texto18, " & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & _
             "MIN(isnull(vs.Texto18, '') + ' ' + isnull(vs.Texto19, '')) AS texto19, isnull(sum(vsl.importebrutoSinIva), 0) + isnull(sum(vs.importebruto), 0) AS Numerico2, " & _
               "isnull(sum(vsl.baseImponible), 0) + isnull(sum(vs.baseImponible), 0) AS Numerico3, " & _
               "isnull(sum(vsl.baseImponible), 0) + isnull(sum(vsl.ImporteIva), 0) " & "+isnull(sum(vsl.baseRecargoEquivalencia),0)+isnull(sum(vsl.importeRecargoEquivalencia),0)+isnull(sum(vs.baseImponible), 0) + (isnull(sum(vs.baseRecargoEquivalencia), 0)) + isnull(sum(vs.ImporteIva), 0) + (isnull(sum(vs.importerecargoequivalencia), 0))  - ((isnull(sum(vsl.baseimponible), 0) + isnull(sum(vsl.baseRecargoEquivalencia), 0)) *IsNull(VS.porcentajeRetencion,0)/100)  AS Numerico5, " & _
               "isnull(sum(vsl.ImporteIva), 0) + isnull(sum(vs.ImporteIva), 0) As Numerico6," & _
               "vs.porcentajeretencion AS Numerico7,vs.Texto63 as Texto24 , vs.texto56 as texto25 , vs.texto57 as texto26  " & _
               " FROM " & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & numeroVentasTickectBaiDatosVehiculoPresupuestoTaller & _
              " WHERE vs.numero " & NumeroVentaImprimir

        If conexion.idCliente > -1 Then
            sql = sql + " and " + numeroVentasTickectBaiDatosVehiculoPresupuestoTaller + ".idCliente = " + conexion.idCliente.ToString
            If conexion.tienda > -1 Then
                sql = sql + " and " + numeroVentasTickectBaiDatosVehiculoPresupuestoTaller + ".idTiendaVenta = " + conexion.tienda.ToString
            End If
        End If
        rs = conexion.ConsultaBD_DataTableReader(sql)

        ' Only the first row is used. If the query returns nothing, the header rows keep only what
        ' the first query gave them.
        If rs.Read Then

            ' texto9 and texto10 are checked in order, so when both are non-zero, texto10 sets the
            ' final porcentajeIRPF. Either one also sets the footer offer text.
            If Not IsDBNull(rs("texto9")) Then

                If rs("texto9") <> 0 Then
                    infoPie = "Más Ofertas en nuestros talleres:"
                    porcentajeIRPF = rs("texto9")

                End If
            End If

            If Not IsDBNull(rs("texto10")) Then

                If rs("texto10") <> 0 Then
                    infoPie = "Más Ofertas en nuestros talleres:"
                    porcentajeIRPF = rs("texto10")

                End If
            End If

            ' Example with pie True, a base of 15.125, Numerico7 of 0 and decimales of 2: the base
            ' is rounded away from zero to 15.13. irpfTotal is not rounded.
            If pie = True Then
                irpfTotal = irpfTotal - rs("Numerico7")

                baseImpobilbeTotal = Math.Round(baseImpobilbeTotal - rs("Numerico7"), decimales, MidpointRounding.AwayFromZero)

            End If

            ' A null insurer id is passed as -1.
            nombreAseguradora = obtnerNombreAseguradora(IIf(IsDBNull(rs("idAseguradora")), -1, rs("idAseguradora")))

            ' Every header row receives the same values from this single aggregated row.
            For Each datos As DatosListados In listado
                datos.Texto31 = IIf(pie, "", "")
                datos.Numerico30 = decimales
                datos.Numerico7 = irpfTotal
                datos.Numerico8 = totalFacturaTotal
                datos.Numerico9 = baseImpobilbeTotal
                datos.Numerico10 = rs("Numerico7")
                datos.Numerico11 = rs("")
                datos.Texto21 = infoPie
                datos.Numerico20 = porcentajeIRPF
                datos.Fecha1 = rs("FechaAbono")
                datos.Texto20 = textoCabecera20
                datos.Texto41 = nombreAseguradora
                datos.Texto42 = IIf(IsDBNull(rs("")), "", rs(""))

                ' Shipping and address texts are filled only when this column is positive.
                ' Otherwise Texto8 to Texto15 are blanked.
                If rs("") > 0 Then
                    Dim envioTexto8 As String = ""
                    Dim envioTexto10 As String = ""
                    Dim envioTexto14 As String = ""
                    Dim envioTexto15 As String = ""
                    Dim envioTexto9 As String = ""
                    Dim envioTexto11 As String = ""
                    Dim envioTexto13 As String = ""
                    Dim envioTexto12 As String = ""
                    Dim envioTexto45 As String = ""
                    Dim hayDatosEnvio As Boolean = False

                    ' When consultarDatosEnvio is set, a separate query is tried first. If it
                    ' returns a row, its values replace those of the main row. If not,
                    ' hayDatosEnvio stays False and the main row is used.
                    If consultarDatosEnvio Then
                        sqlTicketBaiPresupuesto = "" & NumeroVentaImprimir & ""
                        rsTicketBaiPresupuesto = conexion.ConsultaBD_DataTableReader(sqlTicketBaiPresupuesto)
                        If rsTicketBaiPresupuesto.Read Then
                            envioTexto8 = IIf(IsDBNull(rsTicketBaiPresupuesto("")), "", rsTicketBaiPresupuesto(""))
                            envioTexto10 = IIf(IsDBNull(rsTicketBaiPresupuesto("")), "", rsTicketBaiPresupuesto(""))
                            envioTexto14 = IIf(IsDBNull(rsTicketBaiPresupuesto("")), "", rsTicketBaiPresupuesto(""))
                            envioTexto15 = IIf(IsDBNull(rsTicketBaiPresupuesto("")), "", rsTicketBaiPresupuesto(""))
                            envioTexto9 = IIf(IsDBNull(rsTicketBaiPresupuesto("")), "", rsTicketBaiPresupuesto(""))
                            envioTexto11 = IIf(IsDBNull(rsTicketBaiPresupuesto("")), "", rsTicketBaiPresupuesto(""))
                            envioTexto13 = IIf(IsDBNull(rsTicketBaiPresupuesto("")), "", rsTicketBaiPresupuesto(""))
                            envioTexto12 = IIf(IsDBNull(rsTicketBaiPresupuesto("")), "", rsTicketBaiPresupuesto(""))
                            envioTexto45 = IIf(IsDBNull(rsTicketBaiPresupuesto("")), "", rsTicketBaiPresupuesto(""))
                            hayDatosEnvio = True
                        End If
                        ' The reader is closed inside the If block, so it is closed only when it
                        ' was opened.
                        rsTicketBaiPresupuesto.Close()
                    End If

                    If hayDatosEnvio Then
                        datos.Texto8 = envioTexto8
                        datos.Texto9 = envioTexto9
                        datos.Texto10 = envioTexto10
                        datos.Texto11 = envioTexto11
                        datos.Texto12 = envioTexto12
                        datos.Texto13 = envioTexto13
                        datos.Texto14 = envioTexto14
                        datos.Texto15 = envioTexto15
                        datos.Texto45 = envioTexto45
                    Else
                        datos.Texto8 = IIf(IsDBNull(rs("")), "", rs(""))
                        datos.Texto9 = IIf(IsDBNull(rs("")), "", rs(""))
                        datos.Texto11 = IIf(IsDBNull(rs("")), "", rs(""))
                        ' Only budgets with shipping addresses enabled take the first branch.
                        ' Invoices always take the second.
                        If esPresupuesto And usarDireccionesEnvio Then
                            datos.Texto10 = IIf(IsDBNull(rs("")), "", rs(""))
                            datos.Texto12 = IIf(IsDBNull(rs("")), "", rs(""))
                            datos.Texto13 = IIf(IsDBNull(rs("")), "", rs(""))
                            datos.Texto14 = IIf(IsDBNull(rs("")), "", rs(""))
                            datos.Texto15 = IIf(IsDBNull(rs("")), "", rs(""))
                        Else
                            datos.Texto10 = IIf(IsDBNull(rs("")), "", rs(""))
                            datos.Texto12 = IIf(IsDBNull(rs("")), "", rs(""))
                            datos.Texto13 = IIf(IsDBNull(rs("")), "", rs(""))
                            datos.Texto14 = IIf(IsDBNull(rs("")), "", rs(""))
                            datos.Texto15 = IIf(IsDBNull(rs("")), "", rs(""))
                        End If
                        datos.Texto45 = IIf(IsDBNull(rs("")), "", rs(""))
                    End If
                Else
                    datos.Texto8 = ""
                    datos.Texto9 = ""
                    datos.Texto10 = ""
                    datos.Texto11 = ""
                    datos.Texto12 = ""
                    datos.Texto13 = ""
                    datos.Texto14 = ""
                    datos.Texto15 = ""
                End If

                ' This is the default document label. It may be overwritten later with "Pagado con
                ' Tarjeta" when MuestraPagos is set.
                datos.Texto16 = IIf(esPresupuesto, "Presupuesto", "Factura")
                datos.Texto1 = IIf(infoCapitalSocia.Length = 0, "", infoCapitalSocia)
                datos.Texto2 = IIf(textoCabecera2.Length = 0, "", textoCabecera2)
                datos.Texto7 = IIf(textoCabecera7.Length = 0, "", textoCabecera7)
                datos.Texto3 = IIf(textoCabecera3.Length = 0, "", textoCabecera3)
                datos.Texto6 = IIf(textoCabecera6.Length = 0, "", textoCabecera6)
                datos.Texto4 = IIf(textoCabecera4.Length = 0, "", textoCabecera4)
                datos.Texto5 = IIf(textoCabecera5.Length = 0, "", textoCabecera5)
                datos.Texto25 = IIf(codigoDivisa.Length = 0, "", codigoDivisa)
                datos.Texto26 = IIf(textoCabecera26.Length = 0, "", textoCabecera26)
                datos.Texto27 = IIf(textoCabecera27.Length = 0, "", textoCabecera27)
                datos.Texto34 = textoInforme
                datos.Texto35 = rutaFirma
                datos.Texto36 = tipoDocumento
                ' Numbering prefix: the year of FechaAbono when mostrarAnioNumeracion is set,
                ' then, for invoices, serieFactura. The padding loop count comes from Str, which
                ' puts a leading space before a positive number. For 123, Str gives " 123" of
                ' length 4, so posicion runs from 0 to 4, which is five passes.
                datos.Texto17 = IIf(mostrarAnioNumeracion, Year(rs("FechaAbono")) & "", "")
                If Not esPresupuesto Then
                    datos.Texto17 = datos.Texto17 + serieFactura
                    If datos.Texto17.Length > 0 Then
                        datos.Texto17 = datos.Texto17 + ""
                        For posicion As Integer = 0 To 8 - Str(NumeroVentaImprimir).Length
                            datos.Texto17 = datos.Texto17 + ""
                        Next
                    End If
                End If

                ' CargarDatosVehiculo fills the vehiculoTexto fields. They are copied only when it
                ' returns True and the id is positive and not null.
                If Not IsDBNull(rs("")) Then
                    If rs("") > 0 Then
                        If CargarDatosVehiculo(rs("")) Then
                            datos.Texto48 = IIf(vehiculoTexto48.Length = 0, "", vehiculoTexto48)
                            datos.Texto43 = IIf(vehiculoTexto43.Length = 0, "", vehiculoTexto43)
                            datos.Texto44 = IIf(vehiculoTexto44.Length = 0, "", vehiculoTexto44)
                            datos.Texto47 = IIf(vehiculoTexto47.Length = 0, "", vehiculoTexto47)
                            datos.Texto46 = IIf(vehiculoTexto46.Length = 0, "", vehiculoTexto46)
                            datos.Texto69 = IIf(IsDBNull(rs("")), "", rs(""))
                        End If
                    End If
                End If

                datos.Texto22 = textoCabecera22
                datos.Texto28 = textoCabecera28
                datos.Numerico29 = numericoCabecera29
                ' Numerico28 is set to 1 on every header row.
                datos.Numerico28 = 1

                If Not IsDBNull(rs("")) Then
                    If rs("") = -1 Then
                        observacionesServicio = ""
                    End If
                End If

                ' Repair observations are built only for invoices. The last piece falls back to
                ' FechaAbono when its column is null.
                If Not esPresupuesto Then
                    observacionesReparacion = "" & IIf(IsDBNull(rs("")), "", rs(""))
                    observacionesReparacion = observacionesReparacion & IIf(IsDBNull(rs("")), "", "" & rs(""))
                    observacionesReparacion = observacionesReparacion & IIf(IsDBNull(rs("")), "", "" & rs(""))
                    observacionesReparacion = observacionesReparacion + ""
                    observacionesReparacion = observacionesReparacion & IIf(IsDBNull(rs("")), rs("FechaAbono"), rs(""))
                End If

                If esPresupuesto AndAlso Not IsDBNull(rs("")) Then
                    datos.Texto22 = datos.Texto22 + "" & rs("")
                End If

                ' An empty memoDocumento leaves Memo1 untouched.
                If memoDocumento.Length > 0 Then
                    datos.Memo1 = memoDocumento
                End If
            Next

        End If

        rs.Close()

        For jm As Integer = 0 To jm < 3000

        Next

        Dim listadoSubinforme As New List(Of DatosListados)

        ' The subreport amount depends on pie. With pie False it is importeBrutoSinIva. With pie
        ' True it is precio times cantidad, so cantidad 2 and precio 10.5 give 21.
        If pie = False Then
            sql = "SELECT VS.NUMERO as numero, isnull(VSL.Cantidad,0) AS Numerico1, Isnull(VSP.DescripcionProducto, '') AS Texto31, " & _
                        "isnull(VSL.Orden,0) AS Numerico2, " & _
                         "isnull(VSL.importeBrutoSinIva,0) " & _
                       "AS Numerico3, isnull(VSL.descripcion,'') AS Texto9, isnull(VSL.precio,0) AS Numerico4 " & _
                        "FROM VistaMixtoNovaja AS VS " & _
                "LEFT JOIN  VISTAPRODUCTOSalbaranesSel AS VSL ON VS.NUMERO = VSL.NUMERO " + _
                "Left Join VistaProductos As VSP On VSP.idProducto = VSL.idProducto " + numeroVentasMultiPedido + _
                        "WHERE " + "vs.numero " + NumeroVentaImprimir.ToString

        Else
            sql = "SELECT VS.NUMERO as numero, isnull(VSL.Cantidad,0) AS Numerico1,Isnull(VSP.DescripcionProducto, '') AS Texto31, " & _
                 "isnull(VSL.Orden,0) AS Numerico2," & _
                  "isnull(vsl.precio*vsl.cantidad,0) AS Numerico3, isnull(VSL.descripcion,'') AS Texto9, isnull(VSL.precio,0) AS Numerico4 " & _
                 "FROM VistaMixtoNovaja AS VS " & _
                "LEFT JOIN  VISTAPRODUCTOSalbaranesSel AS VSL ON VS.NUMERO = VSL.NUMERO " + _
                "Left Join VistaProductos As VSP On VSP.idProducto = VSL.idProducto " + numeroVentasMultiPedido + _
                "WHERE " + "vs.numero " + NumeroVentaImprimir.ToString

        End If

        If conexion.idCliente > -1 Then
            sql = sql + " and " + numeroVentasMultiPedido + ".idCliente = " + conexion.idCliente.ToString

            If conexion.tienda > -1 Then
                sql = sql + " and " + numeroVentasMultiPedido + ".idTiendaVenta = " + conexion.tienda.ToString
            End If
        End If

        ' Sorting by sale, order, delivery note and line number keeps the lines in the order in
        ' which they appear on the report.
        sql = sql + " Order by VSL.numero, VSL.orden, VSL.Numeroalbaran, VSL.Numerolinea"

        rs = conexion.ConsultaBD_DataTableReader(sql)

        While rs.Read

            ' Lines with zero quantity are skipped. This includes LEFT JOIN rows with no matching
            ' line, because isnull turns their quantity into 0.
            If rs("Numerico1") <> 0 Then
                Dim datosListadoSubinforme As New DatosListados
                datosListadoSubinforme.Numerico1 = rs("Numerico1")
                datosListadoSubinforme.Numerico2 = rs("Numerico2")
                datosListadoSubinforme.Numerico3 = rs("Numerico3")
                datosListadoSubinforme.Numerico4 = rs("Numerico4")
                datosListadoSubinforme.Texto34 = textoInforme
                datosListadoSubinforme.Numerico30 = decimales

                listadoSubinforme.Add(datosListadoSubinforme)

            End If

        End While

        rs.Close()

        For jm As Integer = 0 To jm < 2000

        Next

        crearListadosTableroIdeograma()

        Dim datoEnviadoMultiempresa As Boolean = False

        ' Refunds and payment labels are handled only for invoices, and only when numeroVentas is
        ' non-zero.
        If esPresupuesto = False And numeroVentas <> 0 Then

            Dim total As Double

            ' listado(0) is read only when the first query returned a row. If it returned nothing,
            ' the total is 0.
            total = If(listado.Count > 0, listado(0).Numerico11, 0)
            Dim mostrarAbonos As Boolean = False
            sql = "Select numero, numerovendedor From ventas where numero=" + NumeroVentaImprimir.ToString
            If conexion.idCliente > -1 Then

                sql = sql + " And idCliente = " + conexion.idCliente.ToString

                If conexion.tienda > -1 Then
                    sql = sql + " And idTiendaVenta = " + conexion.tienda.ToString
                End If

            End If

            rs = conexion.ConsultaBD_DataTableReader(sql)

            If rs.Read Then

                ' A vendor number of 0 allows refund lines. Any other value marks the sale so that
                ' the observations block below is skipped.
                If rs("numerovendedor") = 0 Then
                    mostrarAbonos = True
                Else
                    datoEnviadoMultiempresa = True
                End If

            End If

            If mostrarAbonos Then

                Dim panular As Boolean = True

                ' panular is False only when that string is empty. Its Boolean text is
                ' concatenated into the refund query.
                If numeroVentasTickectBaiDatosVehiculoPresupuestoTaller = "" Then
                    panular = False
                Else
                    panular = True
                End If

                sql = "SELECT NumeroAbono, isnull(CONVERT(varchar(12),FechaAbono, 111),0) as FechaAbono, NumeroAbono" + _
                    "Fecha" + _
                    " FROM ventas where numero = " & NumeroVentaImprimir & "" & panular & ""

                If conexion.idCliente > -1 Then
                    sql = sql + " And idCliente = " + conexion.idCliente.ToString + "" + conexion.idCliente.ToString

                    If conexion.tienda > -1 Then
                        sql = sql + " And idTiendaVenta = " + conexion.tienda.ToString + "" + conexion.tienda.ToString
                    End If
                End If

                sql = sql + " order by NumeroAbono"

                rs = conexion.ConsultaBD_DataTableReader(sql)
                ' The refund loop reads from this DataTable, not from the reader opened just
                ' above.
                Dim tablaAbonos As DataTable = conexion.ConsultaBD_DataTable(sql)

                ' Any refund row also suppresses the observations block.
                If tablaAbonos.Rows.Count > 0 Then
                    datoEnviadoMultiempresa = True

                    For Each fila As DataRow In tablaAbonos.Rows

                        ' Each refund line prints a running balance. Example: a total of 100 with
                        ' refunds of 30 then 20 and decimales of 2 prints 70 and then 50.
                        total = Math.Round(total - fila("NumeroAbono"), decimales, MidpointRounding.AwayFromZero)

                        Dim datosListadoSubinforme As New DatosListados
                        datosListadoSubinforme.Texto1 = fila("FechaAbono") & " " & fila("NumeroAbono") & " " & fila("") & " " & total

                        listaObservaciones.Add(datosListadoSubinforme)

                    Next
                End If

                ' MuestraPagos overwrites the document label on every header row set earlier.
                If MuestraPagos Then
                    For Each datos As DatosListados In listado
                        datos.Texto16 = "Pagado con Tarjeta"
                    Next
                End If

            End If

        End If

        'Mostrar las observaciones
        If datoEnviadoMultiempresa = False And numeroVentas <> 0 Then

            ' The service and repair observations are added only when observacionesServicio is
            ' non-empty. Otherwise a single generic line naming the document kind is added.
            If observacionesServicio.Length > 0 Then
                Dim datosListadoSubinforme As New DatosListados
                datosListadoSubinforme.Texto1 = "Observaciones del servicio: " + observacionesServicio
                listaObservaciones.Add(datosListadoSubinforme)

                datosListadoSubinforme = New DatosListados
                datosListadoSubinforme.Texto1 = "Observaciones de reparación: " + observacionesReparacion
                listaObservaciones.Add(datosListadoSubinforme)
            Else
                Dim datosListadoSubinforme As New DatosListados
                datosListadoSubinforme.Texto1 = IIf(esPresupuesto, "Presupuesto", "Factura") & " asociado a la solicitud"
                listaObservaciones.Add(datosListadoSubinforme)
            End If

        End If

        ' TicketBAI data is added only to invoices and only when TicketbaiActivado is set.
        If esPresupuesto = False Then
            If TicketbaiActivado = True Then
                'Comprobamos si la venta esta dentro de uno de los arhciso y si esta sacamos los datos
                Dim memoTicketBai As String = ""
                Dim datoQRTicketBai As String = ""
                If TicketbaiActivado = True Then
                    'Mostramos los datos del TicketBai

                    Dim rsTicketBai As DataTableReader = conexion.ConsultaBD_DataTableReader("SELECT * FROM SeriesTicketBai WHERE NumeroVenta=" + NumeroVentaImprimir.ToString)

                    ' Only the first SeriesTicketBai row for the sale is read. A null Memo or QR
                    ' becomes an empty string, which then skips the matching step below.
                    If rsTicketBai.Read Then
                        memoTicketBai = IIf(IsDBNull(rsTicketBai("Memo")), "", rsTicketBai("Memo"))
                        datoQRTicketBai = IIf(IsDBNull(rsTicketBai("QR")), "", rsTicketBai("QR"))
                    End If
                    rsTicketBai.Close()

                    ' The memo goes to Texto32 of every header row only when it has text.
                    If memoTicketBai.Length > 0 Then
                        For Each datos As DatosListados In listado
                            datos.Texto32 = memoTicketBai
                        Next
                    End If

                    Dim anchoqr As Single = 30

                    Dim qrcode As String = datoQRTicketBai

                    If qrcode.Length > 0 Then
                        Dim Color As System.Drawing.Color
                        ' The background is opaque white and the foreground opaque black. Both are
                        ' converted to ARGB integers and back before being handed to the encoder.
                        Color = System.Drawing.Color.FromArgb(255, 255, 255, 255)
                        Dim backColor As Integer = Color.ToArgb
                        'Seteamos el color del fondo del QR
                        Color = System.Drawing.Color.FromArgb(255, 0, 0, 0)
                        Dim foreColor As Integer = Color.ToArgb
                        'Instanciamos el componente ThoughtWork
                        Dim codificador As New QRCodeEncoder
                        'Seteamos el modo de encriptacion del QR
                        'Como se observa la encriptacion ByteMode se usa
                        'para encriptar URL, Shift-JIS se utiliza para caraceteres orientales
                        'Numeric son numeros, AlphaNumeric son caracteres alfanumericos
                        codificador.QRCodeEncodeMode = QRCodeEncoder.ENCODE_MODE.BYTE
                        'Seteamos el factor de escalacion del mapa, es decir el tamano del QR
                        codificador.QRCodeScale = 3
                        'Seteamos la version de QR que se va a usar, osea el nivel de detalle como
                        'son videos, fotos, etc
                        codificador.QRCodeVersion = 0
                        'Seteamos el color de fondo del QR
                        codificador.QRCodeBackgroundColor = System.Drawing.Color.FromArgb(backColor)
                        'Seteamos el color de detalle del QR
                        codificador.QRCodeForegroundColor = System.Drawing.Color.FromArgb(foreColor)

                        ' Any failure while encoding or saving is swallowed. In that case Texto33
                        ' is not set, so the rows carry no QR image path.
                        Try
                            Using bmCode As Drawing.Image = codificador.Encode(qrcode, System.Text.Encoding.UTF8)
                                anchoqr = bmCode.Height

                                ' The image is written to a fixed file in the startup folder,
                                ' replacing it on each run. This happens before Using disposes the
                                ' bitmap, and every header row then points to that file.
                                bmCode.Save(Application.StartupPath + "\QRTicketBai.png", Imaging.ImageFormat.Png)
                            End Using

                            For Each datos As DatosListados In listado
                                datos.Texto33 = Application.StartupPath + "\QRTicketBai.png"
                            Next

                        Catch ex As Exception

                        End Try

                    End If

                End If

            End If

        End If

        ' Label texts are translated per row through traducirTexto with fixed keys. Only Texto50
        ' differs between a budget and an invoice.
        For Each datos As DatosListados In listado
            datos.Texto58 = traducirTexto(conexion, "NºSolicitud")
            datos.Texto51 = traducirTexto(conexion, "telefono")
            datos.Texto59 = traducirTexto(conexion, "FechaFactura")
            datos.Texto60 = traducirTexto(conexion, "FinSolicitud")
            datos.Texto52 = traducirTexto(conexion, "ObservacionesSolicitud")
            datos.Texto53 = traducirTexto(conexion, "Factura")
            datos.Texto54 = traducirTexto(conexion, "FechaEmision")
            datos.Texto55 = traducirTexto(conexion, "Operario")
            datos.Texto56 = traducirTexto(conexion, "Despacho")
            datos.Texto57 = traducirTexto(conexion, "FinFactura")
            datos.Texto37 = traducirTexto(conexion, "Cliente")
            datos.Texto38 = traducirTexto(conexion, "CifDni")
            datos.Texto39 = traducirTexto(conexion, "telefono")
            datos.Texto40 = traducirTexto(conexion, "Direccion")
            datos.Texto63 = traducirTexto(conexion, "ObservacionesCliente")
            datos.Texto61 = traducirTexto(conexion, "Matricula")
            datos.Texto62 = traducirTexto(conexion, "Km")
            If esPresupuesto Then

                datos.Texto50 = traducirTexto(conexion, "Presupuesto")
            Else

                datos.Texto50 = traducirTexto(conexion, "FacturaTaller")
            End If
            datos.Texto64 = traducirTexto(conexion, "ValoresVehiculo")
            datos.Texto66 = traducirTexto(conexion, "NumeroMotor")
            datos.Texto67 = traducirTexto(conexion, "Marca")
            datos.Texto68 = traducirTexto(conexion, "Version")
            datos.Texto65 = traducirTexto(conexion, "Modelo")
        Next

        ' The results are published to the shared fields here. TieneIRPF is only ever set to True,
        ' never reset, so a True value from an earlier run stays.
        listaResultado = listado

        listaSubInforme = listadoSubinforme
        If porcentajeIRPF <> 0 Then
            TieneIRPF = True
        End If

        For jm As Integer = 0 To jm < 3000

        Next

    End Sub

End Class
