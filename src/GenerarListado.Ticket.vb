' Builds the report data for printing one sale document, identified by NumeroVentaImprimir, as a
' ticket, invoice, delivery note or quote. CrearListadoTicket runs four kinds of queries in a
' fixed order. The line query fills one DatosListados per line and accumulates totals. The header
' query copies those totals, customer data, company texts and numbering onto every line. A grouped
' query feeds the sub-report, and refund lookups decide which observations are added. The results
' go to the shared fields listaResultado, listaSubInforme, listaObservaciones and TieneIRPF, which
' the caller reads after this method returns.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Runtime.InteropServices
Imports ConexionBD
Imports Redimensionar
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports ThoughtWorks.QRCode.Codec.Util
Imports Utilidades

Partial Public Class GenerarListado

    ''' <summary>
    ''' Reads the flags esPresupuesto, esTipoBoleta, tieneDatosFacturacion, MuestraPagos and
    ''' generarNumeroFacturaCompleto, and the conexion client and store ids, all set before the
    ''' call. listaObservaciones is appended to, not cleared, so repeated calls keep adding entries.
    ''' </summary>
    Public Sub CrearListadoTicket()

        ' Starts as the company footer text and ends up in Texto1 on every line. For client 1, a
        ' line whose description contains "ENVIO" switches it to another constant.
        Dim XmlFileLoc As String = PIE_COMPANY
        Dim seEnvio As Boolean = False
        Dim tablaDatos As New List(Of DatosListados)
        Dim NumeroVenta As String = ""
        Dim ImporteIRPF As Double = 0
        Dim Cuotas As Double = 0
        Dim ImportePie As Double = 0
        Dim iva10 As Double = 0
        Dim fechaVenta As DateTime = DateTime.Now
        Dim observacionesFactura As String = ""
        Dim FacturaRectificativa As String = ""

        ' Quotes read the line table under the LDOC prefix. Invoices and boletas switch to the
        ' cash header table and the DOC prefix, and the later joins, extra columns and refund
        ' lookup all depend on this choice.
        Dim tablaVentas As String = NOMBRETABLA_LINEASTICKET
        Dim prefijo As String = "LDOC"


        If (Not esPresupuesto) Then
            tablaVentas = NOMBRETABLA_CABECERACAJA
            prefijo = "DOC"
        End If
        If esTipoBoleta Then
            tablaVentas = NOMBRETABLA_CABECERACAJA
            prefijo = "DOC"

        End If
        ' This prefix is passed to the report as Texto36. Series "T" (any case, because of UCase)
        ' blanks it.
        Dim textoCompaniaLogo As String = NOMBRETABLA_PRODUCTOS & "."

        If UCase(serieFactura) = "T" Then
            textoCompaniaLogo = ""
        End If

        ' Must be known before the line loop, because it changes how Numerico6 is built and
        ' whether header IRPF is later subtracted from the totals.
        esFacturaRectificativa = ComprobarFacturaRectificativa(tablaVentas, NumeroVentaImprimir)

        Dim sql As String
        sql = "SELECT " & prefijo & ".codigoArticulo as codigoArticulo , " & prefijo &
                                ".descripcionArticulo as descripcionArticulo , " & NOMBRETABLA_PRODUCTOS & ".iva as iva , " &
                                prefijo & ".importeTotalBase as importeTotalBase, " & prefijo & ".importeTotalSIN_REDONDEO as importeTotalSinIva, " &
                                NOMBRETABLA_PRODUCTOS & ".re as requivalencia, " &
                                prefijo & ".codigoArticulo, " & prefijo & ".IRPF as IRPF, " &
                                " " & prefijo & ".importeLinea, " & prefijo & ".importeLineaSIN_REDONDEO as importeLineaSIN_dto"

        ' These extra columns are read inside the loop under the same condition. If the two tests
        ' drift apart, reader(...) fails on a missing column.
        If Not esPresupuesto And Not esTipoBoleta Then
            sql = sql & ", idNcmp, ncmp, idPedido, pedido, numeroPedido, idFacturasPedidosEmpresas, observacionesFacturasPedidosEmpresas"
        End If

        ' The store filter sits inside the client filter, so a store id alone, with idCliente at
        ' -1, adds no filter at all.
        sql = sql & " FROM " & prefijo & " left join " & NOMBRETABLA_PRODUCTOS & " ON " & prefijo & ".idProducto=" & NOMBRETABLA_PRODUCTOS &
                                ".Id WHERE numeroDocumento=" & NumeroVentaImprimir

        If conexion.idCliente > -1 Then
            sql = sql & " and " & prefijo & ".idCliente=" & conexion.idCliente
            If conexion.tienda > -1 Then
                sql = sql & " and " & prefijo & ".idTienda=" & conexion.tienda
            End If
        End If

        Dim reader As DataTableReader
        reader = conexion.ConsultaBD_DataTableReader(sql)

        ' One DatosListados per sale line. Nothing is added when the document has no lines, and
        ' every later per-line loop then does nothing.
        While reader.Read()
            Dim datosImporte As New DatosListados

            datosImporte.Numerico1 = NumeroVentaImprimir
            datosImporte.Texto18 = reader("codigoArticulo")
            datosImporte.Texto19 = reader("descripcionArticulo")
            ' seEnvio latches true on the first description containing "ENVIO". The test is
            ' case-sensitive, so "envio" does not match.
            If (Not seEnvio) Then
                If reader("descripcionArticulo").ToString.Contains("ENVIO") Then
                    seEnvio = True
                End If
            End If


            datosImporte.Numerico2 = reader("iva")
            datosImporte.Numerico3 = reader("importeTotalBase")
            datosImporte.Numerico4 = reader("requivalencia")
            datosImporte.Numerico5 = reader("importeTotalSinIva")
            datosImporte.Numerico6 = reader("importeLinea")
            ' Outside rectifying invoices, the line amount shown includes its IRPF. For
            ' importeLinea 100 and IRPF -15, Numerico6 becomes 85.
            If Not esFacturaRectificativa Then
                datosImporte.Numerico6 = reader("importeLinea") + reader("IRPF")
            End If

            datosImporte.Texto30 = ""
            If (Not esPresupuesto) And (Not esTipoBoleta) Then
                ' Builds Texto30 in two steps. A non-null numeroPedido assigns Texto30 again
                ' instead of appending, so it replaces any "NC MP" text built just before it.
                If (Not IsDBNull(reader("idNcmp"))) Then
                    datosImporte.Texto30 = "NC MP " & reader("ncmp")
                    If (Not IsDBNull(reader("idPedido"))) Then
                        datosImporte.Texto30 = datosImporte.Texto30 & " - " & reader("pedido")
                    End If
                End If
                If (Not IsDBNull(reader("numeroPedido"))) Then
                    datosImporte.Texto30 = " Pedido Mercado Premium " & reader("numeroPedido")
                    If (Not IsDBNull(reader("idFacturasPedidosEmpresas"))) Then
                        datosImporte.Texto30 = datosImporte.Texto30 & " - " & reader("observacionesFacturasPedidosEmpresas")
                    End If
                End If
            End If


            ' Running totals over all lines. Cuotas adds importeLinea, ImportePie adds
            ' importeLinea plus requivalencia, and iva10 adds requivalencia. For lines (10, 0.5)
            ' and (20, 1), they end at 30, 31.5 and 1.5.
            Cuotas = Cuotas + reader("importeLinea")
            ImportePie = ImportePie + (reader("importeLinea") + reader("requivalencia"))
            iva10 = iva10 + reader("requivalencia")
            tablaDatos.Add(datosImporte)

        End While
        reader.Close()

        ' The standard logo is the default. A company logo under the generic folder replaces it
        ' only when that file exists on disk.
        Dim pathLogo As String = Application.StartupPath + RUTA_LOGO_STANDARD


        If Not IsDBNull(LogoEmpresa) OrElse LogoEmpresa.Length > 0 Then
            If File.Exists(Application.StartupPath + RUTA_LOGO_GENERICO + LogoEmpresa) Then
                pathLogo = Application.StartupPath + RUTA_LOGO_GENERICO + LogoEmpresa

            End If
        End If
        ' Client 1 overrides whatever logo was chosen above. The variant depends on seEnvio, and
        ' with shipping XmlFileLoc also changes.
        If conexion.idCliente = 1 Then
            If seEnvio Then
                pathLogo = Application.StartupPath + RUTA_LOGO_VALMEBEX_CARRETERA
                XmlFileLoc = NOMBRE_FICHERO_TICKET_VALMEBEX

            Else
                pathLogo = Application.StartupPath + RUTA_LOGO_VALMEBEX
            End If
        End If


        ' Header query. Observaciones is selected only for quotes, and the rectification columns
        ' only for invoices, matching the reads further down. The inner join means a sale without
        ' a matching alternative-address row returns no header row. ISNULL prefers the
        ' alternative-address name over the sale's own.
        sql = "SELECT " & tablaVentas & ".numeroDocumento as numeroDocumento, " &
                                tablaVentas & ".tipoVenta as tipoVenta, " &
                                tablaVentas & ".fechaVenta as fechaVenta, " &
                                tablaVentas & ".serieFactura as serieFactura, " &
                                tablaVentas & ".IRPF as IRPF, " &
                                tablaVentas & ".importeTotal as importeTotal, " &
                                tablaVentas & ".Factura as Factura, " &
                                tablaVentas & ".Registro as Registro, " &
                            IIf(esPresupuesto, tablaVentas & ".Observaciones as Observaciones, ", "") &
                            IIf(Not esPresupuesto And Not esTipoBoleta, NOMBRETABLA_CABECERACAJA & ".observacionesAplazamiento as observacionesAplazamiento, " &
                                NOMBRETABLA_CABECERACAJA & ".serieFacturaRectificada as serieFacturaRectificada, " &
                                NOMBRETABLA_CABECERACAJA & ".numeroFacturaRectificada as numeroFacturaRectificada, " &
                                NOMBRETABLA_CABECERACAJA & ".fechaFacturaRectificada as fechaFacturaRectificada, ", "") &
                            "ISNULL(" & NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".nombreCliente, " & tablaVentas & ".nombreCliente) as nombreCliente, " &
                            NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".direccionCliente as direccionCliente" & ", " &
                            NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".telefonoCliente as telefonoCliente" & ", " &
                            NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".telefonoFacturacion as telefonoFacturacion" & ", " &
                            NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".emailCliente as emailCliente" & ", " &
                            NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".cifCliente as cifCliente" & ", " &
                            NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".tipoCliente as tipoCliente" & ", " &
                            NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".paisCliente as paisCliente" & ", " &
                            NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".provinciaCliente as provinciaCliente" & ", " &
                            NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".ciudadCliente as ciudadCliente" & ", " &
                            NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".codigoPais as codigoPais" &
                            " FROM " &
                            tablaVentas & " inner join " & NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & " ON " & tablaVentas & ".idCliente = " & NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS &
                                ".idCliente" & " WHERE " & tablaVentas & ".numeroDocumento=" & NumeroVentaImprimir

        ' Both joined tables are filtered by client, and by store when one is set, so the header
        ' comes from the same tenant as the lines.
        If conexion.idCliente > -1 Then
            sql = sql & " and " & tablaVentas & ".idCliente=" & conexion.idCliente & " and " & NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".idCliente=" & conexion.idCliente
            If conexion.tienda > -1 Then
                sql = sql & " and " & tablaVentas & ".idTienda=" & conexion.tienda & " and " & NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & ".idTienda=" & conexion.tienda
            End If
        End If

        reader = conexion.ConsultaBD_DataTableReader(sql)

        ' Only the first header row is used. If there is none, the lines keep only their line
        ' fields and no totals, customer or company texts.
        If reader.Read() Then
            If Not IsDBNull(reader("numeroDocumento")) Then
                ' ImporteIRPF here holds a document number, not an amount. A non-zero tipoVenta
                ' overrides numeroDocumento: numeroDocumento 125 with tipoVenta 3 gives the label
                ' "Num Albaran N " and the value 3.
                If reader("numeroDocumento") <> 0 Then
                    NumeroVenta = "Num Factura N "
                    ImporteIRPF = reader("numeroDocumento")
                End If
            End If

            If Not IsDBNull(reader("tipoVenta")) Then
                If reader("tipoVenta") <> 0 Then
                    NumeroVenta = "Num Albaran N "
                    ImporteIRPF = reader("tipoVenta")
                End If
            End If

            ' For rectifying invoices, the header IRPF is removed from both totals, but only
            ' Cuotas is rounded. With Cuotas 30, IRPF 4.5 and 2 decimals, Cuotas becomes 25.5.
            If esFacturaRectificativa Then
                ImportePie = ImportePie - reader("IRPF")
                Cuotas = Math.Round(Cuotas - reader("IRPF"), numeroDecimales, MidpointRounding.AwayFromZero)
            End If

            ' Every line receives the same header-derived totals and texts, so the report can read
            ' document-level values from any row.
            For Each linea As DatosListados In tablaDatos

                linea.Texto31 = IIf(esFacturaRectificativa, "Total Fact Rect.", "Total Factura")


                linea.Numerico30 = numeroDecimales


                linea.Numerico7 = ImportePie
                linea.Numerico8 = iva10
                linea.Numerico9 = Cuotas
                linea.Numerico10 = reader("IRPF")
                linea.Numerico11 = reader("importeTotal")

                linea.Texto21 = NumeroVenta
                linea.Numerico20 = ImporteIRPF

                linea.Fecha1 = reader("fechaVenta")
                linea.Texto20 = textoPieTicket
                ' Factura above zero means the sale is invoiced and customer data is filled.
                ' Otherwise Texto8 holds a fixed notice and the other customer slots are blanked.
                If reader("Factura") > 0 Then

                    Dim textoTelefono As String = ""
                    Dim textoEmail As String = ""
                    Dim textoCodigoPostal As String = ""
                    Dim textoCiudad As String = ""
                    Dim textoTelefonoFacturacion As String = ""
                    Dim textoDireccion As String = ""
                    Dim textoMetodos As String = ""
                    Dim textoPais As String = ""
                    Dim textoDatosFiscales As String = ""


                    Dim seCreaLinea As Boolean = False

                    If tieneDatosFacturacion Then
                        ' Billing data comes from the quote header for the same document number.
                        ' The query runs again for each line and returns the same row each time.
                        ' When a row is found it takes priority over the alternative-address data.
                        Dim sqlComparar As String = "select telefonoCliente as telefonoCliente ," & "telefonoFacturacion as telefonoFacturacion ," & "direccionCliente as direccionCliente ," & "cifCliente as cifCliente ," & "metodoPago as metodoPago ," & "nombreCliente as nombreCliente ," & "emailCliente as emailCliente ," & "ciudadCliente as ciudadCliente ," & "codigoPostalCliente as codigoPostalCliente ," & "paisCliente as paisCliente ," & "datosFiscales as datosFiscales ," & "metodoPagoTarjeta as metodoPagoTarjeta " & "from " & NOMBRETABLA_PRESUPUESTOCABECERA & " where " & "numeroDocumento" & "=" & NumeroVentaImprimir & " "
                        If conexion.idCliente > -1 Then
                            sqlComparar = sqlComparar & " and idCliente=" & conexion.idCliente
                            If conexion.tienda > -1 Then
                                sqlComparar = sqlComparar & " and idTienda=" & conexion.tienda
                            End If
                        End If
                        Dim ReaderComparar As DataTableReader
                        ReaderComparar = conexion.ConsultaBD_DataTableReader(sqlComparar)
                        If ReaderComparar.Read Then
                            textoTelefono = IIf(IsDBNull(ReaderComparar("telefonoCliente")), "", ReaderComparar("telefonoCliente"))
                            textoEmail = IIf(IsDBNull(ReaderComparar("emailCliente")), "", ReaderComparar("emailCliente"))
                            textoCodigoPostal = IIf(IsDBNull(ReaderComparar("codigoPostalCliente")), "", ReaderComparar("codigoPostalCliente"))
                            textoCiudad = IIf(IsDBNull(ReaderComparar("ciudadCliente")), "", ReaderComparar("ciudadCliente"))
                            textoTelefonoFacturacion = IIf(IsDBNull(ReaderComparar("telefonoFacturacion")), "", ReaderComparar("telefonoFacturacion"))
                            textoDireccion = IIf(IsDBNull(ReaderComparar("direccionCliente")), "", ReaderComparar("direccionCliente"))
                            textoMetodos = IIf(IsDBNull(ReaderComparar("metodoPago")), "", ReaderComparar("metodoPago"))
                            textoPais = IIf(IsDBNull(ReaderComparar("paisCliente")), "", ReaderComparar("paisCliente"))
                            textoDatosFiscales = IIf(IsDBNull(ReaderComparar("datosFiscales")), "", ReaderComparar("datosFiscales"))
                            seCreaLinea = True
                        End If
                        ReaderComparar.Close()

                    End If
                    ' The slots Texto13, Texto14 and Texto45 carry different columns depending on
                    ' the branch. The billing branch puts payment method, postal code and fiscal
                    ' data there. The fallback puts customer type, province and country code
                    ' there.
                    If seCreaLinea Then
                        linea.Texto8 = textoTelefono
                        linea.Texto9 = textoTelefonoFacturacion
                        linea.Texto10 = textoEmail
                        linea.Texto11 = textoDireccion
                        linea.Texto12 = textoPais
                        linea.Texto13 = textoMetodos
                        linea.Texto14 = textoCodigoPostal
                        linea.Texto15 = textoCiudad
                        linea.Texto45 = textoDatosFiscales
                    Else
                        linea.Texto8 = IIf(IsDBNull(reader("telefonoCliente")), "", reader("telefonoCliente"))
                        linea.Texto9 = IIf(IsDBNull(reader("telefonoFacturacion")), "", reader("telefonoFacturacion"))
                        linea.Texto10 = IIf(IsDBNull(reader("emailCliente")), "", reader("emailCliente"))
                        linea.Texto11 = IIf(IsDBNull(reader("direccionCliente")), "", reader("direccionCliente"))
                        linea.Texto12 = IIf(IsDBNull(reader("paisCliente")), "", reader("paisCliente"))
                        linea.Texto13 = IIf(IsDBNull(reader("tipoCliente")), "", reader("tipoCliente"))
                        linea.Texto14 = IIf(IsDBNull(reader("provinciaCliente")), "", reader("provinciaCliente"))
                        linea.Texto15 = IIf(IsDBNull(reader("ciudadCliente")), "", reader("ciudadCliente"))
                        linea.Texto45 = IIf(IsDBNull(reader("codigoPais")), "", reader("codigoPais"))
                    End If
                Else
                    linea.Texto8 = "No Existe en Factura"
                    linea.Texto9 = ""
                    linea.Texto10 = ""
                    linea.Texto11 = ""
                    linea.Texto12 = ""
                    linea.Texto13 = ""
                    linea.Texto14 = ""
                    linea.Texto15 = ""
                End If

                linea.Texto16 = IIf(esPresupuesto, "PRESUPUESTO", "FACTURA DE VENTA")

                ' Each company text falls back to a built-in default when its configured value is
                ' empty. The registry text has no default and stays empty.
                linea.Texto1 = IIf(XmlFileLoc.Length = 0, "EMPRESA EJEMPLO S.L. - CIF: B 00 00 00 00", XmlFileLoc)
                linea.Texto2 = IIf(PIE_DIRECCION.Length = 0, "Calle Ejemplo 1 00000 Ciudad Ejemplo", PIE_DIRECCION)
                linea.Texto7 = IIf(TELEFONO_PIE.Length = 0, "900000000 - 600000000", TELEFONO_PIE)

                linea.Texto3 = IIf(MAIL_PIE.Length = 0, "atencioncliente@tienda.example", MAIL_PIE)
                linea.Texto6 = IIf(WEB_COMPANY.Length = 0, "www.tienda.example", WEB_COMPANY)
                linea.Texto4 = IIf(REGISTRO_MERCANTIL_COMPANY.Length = 0, "", REGISTRO_MERCANTIL_COMPANY)
                linea.Texto5 = IIf(ACTIVIDAD_COMPANY.Length = 0, "Venta, reparación y compra de bicicletas", ACTIVIDAD_COMPANY)

                linea.Texto25 = IIf(serieFactura.Length = 0, "", serieFactura)
                linea.Texto26 = IIf(tituloFacturaPDF.Length = 0, "", tituloFacturaPDF)
                linea.Texto27 = IIf(textoFechaFactura.Length = 0, "", textoFechaFactura)



                linea.Texto34 = CodigoFiscalPagina1

                linea.Texto35 = pathLogo
                linea.Texto36 = textoCompaniaLogo

                ' Builds the number prefix in Texto17: an optional "year/", then for invoices
                ' numeroSerieVenta, "/" and zero padding. Str gives a leading space for positive
                ' numbers, so for 125 it returns " 125" (length 4), the loop runs i = 0 to 4, and
                ' five zeros are added. Only zeros are appended here, and nothing is padded when
                ' the prefix is still empty.
                linea.Texto17 = IIf(generarNumeroFacturaCompleto, (Year(reader("fechaVenta")) & "/"), "")
                If Not esPresupuesto And Not esTipoBoleta Then
                    linea.Texto17 = linea.Texto17 & numeroSerieVenta
                    If linea.Texto17.Length > 0 Then
                        linea.Texto17 = linea.Texto17 & "/"
                        For i = 0 To 8 - Str(NumeroVentaImprimir).Length
                            linea.Texto17 = linea.Texto17 & "0"
                        Next
                    End If
                End If

                linea.Texto22 = direccionEnvioVenta
                linea.Texto28 = TextoCabeceraNumeroRecibo
                linea.Numerico29 = primerImporteNumeroRecibo
                linea.Numerico28 = segundoImporteNumeroRecibo

                ' A Registro value of -1 sets observacionesFactura, which later selects the
                ' two-entry observation branch.
                If Not IsDBNull(reader("Registro")) Then
                    If reader("Registro") = -1 Then
                        observacionesFactura = "Se ha creado una nueva dirección a partir de la anterior"

                    End If
                End If

                ' Recomputed on every line with the same result. The reference is "Factura Rect
                ' <aplazamiento> / serie / number del <date>", with the sale date used when the
                ' rectified date is null. It is used only in the second observation entry.
                If Not esPresupuesto And Not esTipoBoleta Then
                    FacturaRectificativa = "Factura Rect " & IIf(IsDBNull(reader("observacionesAplazamiento")), "", reader("observacionesAplazamiento"))
                    FacturaRectificativa = FacturaRectificativa & IIf(IsDBNull(reader("serieFacturaRectificada")), "", " / " & reader("serieFacturaRectificada"))
                    FacturaRectificativa = FacturaRectificativa & IIf(IsDBNull(reader("numeroFacturaRectificada")), "", " / " & reader("numeroFacturaRectificada"))
                    FacturaRectificativa = FacturaRectificativa & " del "
                    FacturaRectificativa = FacturaRectificativa & IIf(IsDBNull(reader("fechaFacturaRectificada")), reader("fechaVenta"), reader("fechaFacturaRectificada"))
                End If
                ' For quotes, the header observations are appended to the delivery address text in
                ' Texto22.
                If esPresupuesto AndAlso Not IsDBNull(reader("Observaciones")) Then
                    linea.Texto22 = linea.Texto22 & " " & reader("Observaciones")
                End If
            Next

        End If

        Dim tablaDatosHijos As New List(Of DatosListados)

        ' Non-rectifying documents join products on article code, and rectifying ones on product
        ' id. Grouping by code and description gives one sub-report row per article, with summed
        ' amounts and the highest VAT in the group.
        If Not esFacturaRectificativa Then

            sql = "SELECT sum(" & NOMBRETABLA_LINEASTICKET & ".importeLinea) as importeLinea, sum(" & NOMBRETABLA_LINEASTICKET & ".importeTotalBase) as importeTotalBase,sum(" & NOMBRETABLA_LINEASTICKET & ".importeTOTALSIN_REDONDEO) as importeTotalSinIva, max(" & NOMBRETABLA_PRODUCTOS & ".iva) as iva  FROM" & " " & NOMBRETABLA_LINEASTICKET & " left join " & NOMBRETABLA_PRODUCTOS & " ON " & NOMBRETABLA_LINEASTICKET & ".codigoArticulo=" & NOMBRETABLA_PRODUCTOS & ".codigoArticulo WHERE " & NOMBRETABLA_LINEASTICKET & ".numeroDocumento=" & NumeroVentaImprimir

        Else
            sql = "SELECT sum(" & NOMBRETABLA_LINEASTICKET & ".importeLinea) as importeLinea, sum(" & NOMBRETABLA_LINEASTICKET & ".importeTotalBase) as importeTotalBase,sum(" & NOMBRETABLA_LINEASTICKET & ".importeTOTALSIN_REDONDEO) as importeTotalSinIva, max(" & NOMBRETABLA_PRODUCTOS & ".iva) as iva  FROM" & " " & NOMBRETABLA_LINEASTICKET & " left join " & NOMBRETABLA_PRODUCTOS & " ON " & NOMBRETABLA_LINEASTICKET & ".idProducto=" & NOMBRETABLA_PRODUCTOS & ".Id WHERE " & NOMBRETABLA_LINEASTICKET & ".numeroDocumento=" & NumeroVentaImprimir

        End If

        If conexion.idCliente > -1 Then
            sql = sql & " and " & NOMBRETABLA_LINEASTICKET & ".idCliente=" & conexion.idCliente
            If conexion.tienda > -1 Then
                sql = sql & " and " & NOMBRETABLA_LINEASTICKET & ".idTienda=" & conexion.tienda
            End If
        End If

        sql = sql & " group by " & NOMBRETABLA_LINEASTICKET & ".codigoArticulo, " &
            NOMBRETABLA_LINEASTICKET & ".descripcionArticulo  "

        ' This query always reads the ticket line table, whichever table tablaVentas selected. Its
        ' rows feed only listaSubInforme.
        reader = conexion.ConsultaBD_DataTableReader(sql)



        While reader.Read()

            Dim linea As New DatosListados
            linea.Numerico1 = reader("importeLinea")
            linea.Numerico2 = reader("importeTotalBase")
            linea.Numerico3 = reader("importeTotalSinIva")
            linea.Numerico4 = reader("iva")
            linea.Texto34 = CodigoFiscalPagina1
            linea.Numerico30 = numeroDecimales
            tablaDatosHijos.Add(linea)
        End While

        ' Both calls run after the two local lists are filled, but before listaResultado and
        ' listaSubInforme are assigned below.
        CrearListadoClienteDatos()

        CrearListadoClienteDespedida()


        Dim observacion As String = ""

        Dim FacturaPeriodoTicket As Boolean = False


        ' Refund handling applies only to non-quotes. Any refund row matching numeroVenta marks
        ' the document at once. Otherwise a second lookup by idVenta and the esFactura flag is
        ' tried.
        If Not esPresupuesto Then

            ' The pending amount starts from the header importeTotal copied onto every line.
            ' This reads the first line; a document with no lines starts from 0.
            Dim importePendiente As Double = If(tablaDatos.Count > 0, tablaDatos(0).Numerico11, 0)

            Dim CambiadoID As Boolean = False

            sql = "SELECT count(*) as cantidad FROM " & NOMBRETABLA_LINEASDEVOLUCION & " WHERE numeroVenta=" & NumeroVentaImprimir
            If conexion.idCliente > -1 Then
                sql = sql & " and idCliente= " & conexion.idCliente

                If conexion.tienda > -1 Then
                    sql = sql & " and idTiendaTabla= " & conexion.tienda
                End If
            End If
            reader = conexion.ConsultaBD_DataTableReader(sql)

            If reader.Read() Then
                If reader("cantidad") = 0 Then
                    CambiadoID = True
                Else
                    FacturaPeriodoTicket = True
                End If


            End If

            If CambiadoID Then

                Dim esFactura As Boolean = True
                ' esFactura is concatenated into the SQL text, so the query compares the column
                ' with the strings 'True' or 'False'. The value is False when the cash header
                ' table was used.
                If tablaVentas = NOMBRETABLA_CABECERACAJA Then
                    esFactura = False
                Else
                    esFactura = True
                End If

                sql = "SELECT importeDevolucion, observaciones FROM " & NOMBRETABLA_LINEASDEVOLUCION & " WHERE idVenta=" & NumeroVentaImprimir & " and esFactura = '" & esFactura & "'"

                If conexion.idCliente > -1 Then
                    sql = sql & " and idCliente= " & conexion.idCliente & " and idClienteVenta= " & conexion.idCliente

                    If conexion.tienda > -1 Then
                        sql = sql & " and idTiendaTabla= " & conexion.tienda & " and idTiendaVenta= " & conexion.tienda
                    End If
                End If

                sql = sql & " order by Id"

                reader = conexion.ConsultaBD_DataTableReader(sql)

                Dim tablaDevoluciones As DataTable
                ' Refunds are applied in Id order. Each subtraction is rounded, so 100 - 30.333
                ' with 2 decimals gives 69.67. observacion keeps the text of the last row.
                tablaDevoluciones = conexion.ConsultaBD_DataTable(sql)
                If tablaDevoluciones.Rows.Count > 0 Then
                    FacturaPeriodoTicket = True
                    For Each fila As DataRow In tablaDevoluciones.Rows
                        importePendiente = Math.Round(importePendiente - fila("importeDevolucion"), numeroDecimales, MidpointRounding.AwayFromZero)
                        observacion = fila("observaciones")
                    Next

                End If

                ' Replaces the document title in Texto16 on every line with a payment caption.
                If MuestraPagos Then
                    For Each linea As DatosListados In tablaDatos
                        linea.Texto16 = "Pago " & Madre.FotoPago

                    Next
                End If
            End If
        End If
        ' Observation entries are added only when no refund rows were found. A Registro of -1 adds
        ' two entries, the second being the rectification reference; otherwise a single title
        ' entry is added.
        If Not FacturaPeriodoTicket Then
            If observacionesFactura.Length > 0 Then
                Dim linea As New DatosListados
                linea.Texto1 = "Observaciones A: " & observacionesFactura
                listaObservaciones.Add(linea)

                linea = New DatosListados
                linea.Texto1 = "Observaciones B:" & FacturaRectificativa
                listaObservaciones.Add(linea)
            Else
                Dim linea As New DatosListados
                linea.Texto1 = IIf(esPresupuesto, "PRESUPUESTO", "FACTURA DE VENTA") & " Modo A"
                listaObservaciones.Add(linea)

            End If
        End If

        ' Texto50 gets the last refund observation, or stays empty when refunds were not looked up
        ' or none matched.
        For Each linea As DatosListados In tablaDatos
            linea.Texto50 = observacion
        Next

        ' Publishes the lists built above. The caller reads listaResultado as the main rows and
        ' listaSubInforme as the grouped article rows.
        listaResultado = tablaDatos

        listaSubInforme = tablaDatosHijos


        ' TieneIRPF is only ever set to true here, never reset. It becomes true whenever a
        ' document or delivery-note number was found in the header.
        If Not ImporteIRPF = 0 Then
            TieneIRPF = True
        End If

    End Sub
End Class
