' Builds the data rows for a quote or invoice report: it reads the sale's lines and sums base, VAT
' and total, then reads the sale header joined with its payment method and copies header, payment,
' numbering and message values onto every line row. Quotes come from the current sales tables and
' invoices from the order-history tables, and several columns are selected and read only for one
' kind. A second query fills the sub-report list from the same lines table. Invoices also get
' promissory-note remarks in listaObservaciones and, outside tickets with TicketBAI enabled,
' stored QR data and a generated QR image. All queries share the miconexion client/shop filters
' and reuse one reader variable, and the results are published through listaResultado and
' listaSubInforme.
Imports ImpresionVentas.DatosListados
Imports System.Collections.Generic
Imports ConexionBD
Imports ImpresionVentas.Formularios
Imports System.Linq
Imports System.IO
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports ImpresionVentas.Funciones_Texto
Imports ThoughtWorks.QRCode.Codec
Imports System.Drawing

Partial Public Class GenerarListado

    ''' <summary>
    ''' Works entirely on class state set before the call (NumeroVentaImprimir, esPresupuesto,
    ''' TicketVenta, TipoImpresion, NombreFactura, LogoFactura, the TextoCabecera fields,
    ''' NumeroDecimales). Its results are listaResultado, listaSubInforme, entries appended to
    ''' listaObservaciones and possibly TieneIRPF.
    ''' </summary>
    Sub CrearListadoPresupuesto()

        ' Report file name for Texto1 of each row; for client 1 it may be swapped for
        ' CrystalFileLine or CrystalFileNM depending on the two flags below.
        Dim nombreFichero As String = NombreFactura
        ' Set while reading lines when any article code contains the product line type or the
        ' observations constant; only used to choose the header image and report file for client
        ' 1.
        Dim listadoLineasFactura As Boolean = False
        Dim listadoLineasFacturaObservaciones As Boolean = False


        Dim listados As List(Of DatosListados) = New List(Of DatosListados)
        Dim Tipo_Dto_Factura As String = ""
        Dim Dto_Total_Factura As Double = 0.0
        Dim Impte_Total_Factura As Double = 0.0
        Dim BaseImponible As Double = 0.0
        Dim Impte_Iva_Factura As Double = 0.0
        Dim FechaInicial As Date = Date.Now
        Dim textoContadoPagare As String = ""
        Dim textoVencimiento As String = ""
        Dim usarDireccionesEnvio As Boolean = False


        ' Quotes read Ventas/LineasVentas, invoices read the history tables; the extra columns
        ' selected and read only when esPresupuesto is False exist only in the history query, so
        ' those checks must stay in step.
        Dim tablaVentas As String = ClaseGeneral.tablas.Ventas
        Dim tablaLineasVentas As String = ClaseGeneral.tablas.LineasVentas
        If esPresupuesto = False Then
            tablaVentas = ClaseGeneral.tablas.HistoricoPedidos
            tablaLineasVentas = ClaseGeneral.tablas.LineasHistoricoPedidos
        End If

        ' Only non-ticket quotes ask UsarDatosEnvio; the result decides whether Texto10 and
        ' Texto12-15 show payment name, document numbers and staff names or payment description,
        ' IBAN and bank data.
        If TicketVenta = False Then

            If esPresupuesto Then
                usarDireccionesEnvio = UsarDatosEnvio()
            End If

        End If

        ' TipoImpresion is upper-cased here, so "fs", "Fs" and "FS" all give the simplified
        ' invoice title.
        Dim TipoFactura As String = "Factura"
        If UCase(TipoImpresion) = "FS" Then
            TipoFactura = "Factura simplificada"
        End If
        ' When positive, line and sub-report queries filter by this id instead of by sale number;
        ' at -1 they filter by Venta.
        Dim idFacturaReduc As Int64 = -1
        ' VentaFacturaReducida is a class field; it changes how Numerico6 is built, whether the
        ' header TotalBase is subtracted from the totals, the "A." prefix in Texto31 and which
        ' columns the sub-report reads.
        VentaFacturaReducida = BuscarFacturaReducidaPorVenta(tablaVentas, NumeroVentaImprimir)

        ' The four customer reference columns are added only for invoices because only the history
        ' lines table is read for them.
        Dim SELECT_SQL As String = "SELECT " & tablaLineasVentas & ".TipoLinea, " & tablaLineasVentas & ".CodigoArticulo, " & tablaLineasVentas & ".Cantidad, " & tablaLineasVentas & ".PrecioUnitario, " & tablaLineasVentas & ".Dto, " & tablaLineasVentas & ".TotalLinea, " & tablaLineasVentas & ".TotalIva, " & tablaLineasVentas & ".TotalBase"
        If esPresupuesto = False Then
            SELECT_SQL = SELECT_SQL & ", " & tablaLineasVentas & ".CodigoBarrasCliente, " & tablaLineasVentas & ".TextoBusquedaCliente, " & tablaLineasVentas & ".NumeroAgente, " & tablaLineasVentas & ".NumeroGeneral"
        End If

        If idFacturaReduc > 0 Then
            SELECT_SQL = SELECT_SQL & " FROM " & tablaLineasVentas & " WHERE " & tablaLineasVentas & ".IdFactura = " & idFacturaReduc
        Else
            SELECT_SQL = SELECT_SQL & " FROM " & tablaLineasVentas & " WHERE " & tablaLineasVentas & ".Venta = " & NumeroVentaImprimir
        End If


        ' The shop condition is added only inside the client condition, so a shop value without a
        ' client id adds no filter; the same pattern repeats in every query below.
        If miconexion.idCliente > -1 Then
            SELECT_SQL = SELECT_SQL & " AND " & tablaLineasVentas & ".Cliente = " & miconexion.idCliente
            If miconexion.tienda > -1 Then
                SELECT_SQL = SELECT_SQL & " AND " & tablaLineasVentas & ".Tienda = " & miconexion.tienda
            End If
        End If
        Dim consultasql As DataTableReader = miconexion.ConsultaBD_DataTableReader(SELECT_SQL)

        'Generamos la lista de lineas de la factura
        While consultasql.Read
            ' One row per sale line; Numerico1 carries the sale number so every row of the report
            ' can be tied to it.
            Dim productos As DatosListados = New DatosListados

            productos.Numerico1 = NumeroVentaImprimir
            productos.Texto18 = consultasql!TipoLinea
            productos.Texto19 = consultasql!CodigoArticulo

            ' Once a flag is True the Contains check is skipped for the remaining lines.
            If listadoLineasFacturaObservaciones = False Then
                If consultasql!CodigoArticulo.ToString().Contains(FuncionesPedidos.constantes.observaciones) Then
                    listadoLineasFacturaObservaciones = True
                End If
            End If


            If listadoLineasFactura = False Then
                ' The code is upper-cased before this match, while the observations match above
                ' compares the code as stored.
                If UCase(consultasql!CodigoArticulo).ToString.Contains(ClaseGeneral.Constantes.TipoLineaVenta.Producto) Then
                    listadoLineasFactura = True
                End If
            End If


            productos.Numerico2 = consultasql!Cantidad

            productos.Numerico3 = consultasql!PrecioUnitario
            productos.Numerico4 = consultasql!Dto


            productos.Numerico5 = consultasql!TotalLinea

            ' Numerico6 starts as the line VAT and, for normal invoices, becomes line VAT plus
            ' base; for reduced invoices it stays as VAT only.
            productos.Numerico6 = consultasql!TotalIva

            If VentaFacturaReducida = False Then
                ' A negative VAT marks a return line and the absolute base is subtracted, so the
                ' result keeps the VAT's sign: VAT -2.10 with base -10 gives -12.10, VAT 2.10 with
                ' base 10 gives 12.10.
                If consultasql!TotalIva < 0 Then 'es una linea de devolución
                    productos.Numerico6 = consultasql!TotalIva - System.Math.Abs(consultasql!TotalBase)
                Else
                    productos.Numerico6 = consultasql!TotalIva + consultasql!TotalBase
                End If

            End If


            ' Reset for every row; reference text is built only for history lines, quotes keep it
            ' empty.
            productos.Texto30 = ""
            If esPresupuesto = False Then

                If IsDBNull(consultasql!CodigoBarrasCliente) = False Then 'El codigo barras del cliente

                    productos.Texto30 = "Ref.: " & consultasql!CodigoBarrasCliente
                    If IsDBNull(consultasql!TextoBusquedaCliente) = False Then 'El texto de busqueda asignado por el cliente
                        productos.Texto30 = productos.Texto30 & " / " & consultasql!TextoBusquedaCliente
                    End If

                End If
                ' An agent number replaces rather than extends the text, so "Ref.: ..." is kept
                ' only when NumeroAgente is null.
                If IsDBNull(consultasql!NumeroAgente) = False Then 'El numero agente del cliente
                    productos.Texto30 = "- Cliente: " & consultasql!NumeroAgente

                    If IsDBNull(consultasql!NumeroGeneral) = False Then 'El numero de cliente general
                        productos.Texto30 = productos.Texto30 & " / " & consultasql!NumeroGeneral
                    End If
                End If

            End If

            'Calculo de totales
            Impte_Total_Factura = Impte_Total_Factura + (consultasql!TotalIva + consultasql!TotalBase)
            ' Running sums across all lines: base 10/VAT 2.10 and base 5/VAT 1.05 give base 15,
            ' VAT 3.15 and total 18.15; they are written into Numerico7-9 of every row once the
            ' header is read.
            BaseImponible = BaseImponible + consultasql!TotalBase
            Impte_Iva_Factura = Impte_Iva_Factura + consultasql!TotalIva


            listados.Add(productos)

        End While


        ' Closed before the variable is reassigned to the header query.
        consultasql.Close()

        ' Defaults to Cabecera.jpg in the attachments folder; LogoFactura replaces it only when
        ' that file exists there.
        Dim ImagenCabeceraFactura As String = Application.StartupPath & utilidades.constantes.CARPETA_ARCHIVOS_ADJUNTOS & "Cabecera.jpg"

        If IsDBNull(LogoFactura) = False OrElse LogoFactura.Length > 0 Then
            If IO.File.Exists(Application.StartupPath & utilidades.constantes.CARPETA_ARCHIVOS_ADJUNTOS & LogoFactura) Then ImagenCabeceraFactura = Application.StartupPath & utilidades.constantes.CARPETA_ARCHIVOS_ADJUNTOS & LogoFactura
        End If

        ' For client 1 fixed images override any logo; observation lines win over product lines,
        ' and with neither the report file stays NombreFactura.
        If miconexion.idCliente = 1 Then
            If listadoLineasFacturaObservaciones = True Then
                ImagenCabeceraFactura = Application.StartupPath & utilidades.constantes.CARPETA_ARCHIVOS_ADJUNTOS & "Cliente2.jpg"
                nombreFichero = CrystalFileLine
            Else
                If listadoLineasFactura = True Then
                    ImagenCabeceraFactura = Application.StartupPath & utilidades.constantes.CARPETA_ARCHIVOS_ADJUNTOS & "Cliente5.jpg"
                    nombreFichero = CrystalFileNM
                Else
                    ImagenCabeceraFactura = Application.StartupPath & utilidades.constantes.CARPETA_ARCHIVOS_ADJUNTOS & "Cliente3.jpg"
                End If
            End If
        End If

        Dim totalObservaciones As Double = 0
        ' NumeroDoc is selected only for quotes, FechaVto and TicketbaiQR only for invoices; the
        ' later reads of these columns are guarded the same way. The LEFT JOIN leaves the F
        ' columns null when the sale has no matching payment method, hence the null checks.
        SELECT_SQL = "SELECT " & tablaVentas & ".Fecha, " & tablaVentas & ".TotalBase, " & tablaVentas & ".TotalObservaciones, " & tablaVentas & ".PorcentajeDto, " & tablaVentas & ".PorcentajeRappel, " & tablaVentas & ".NumeroVencimientos, " & tablaVentas & ".CodigoObra, " & tablaVentas & ".CodigoCCCliente, " & _
            IIf(esPresupuesto, tablaVentas & ".NumeroDoc, ", "") & _
            IIf(Not esPresupuesto, tablaVentas & ".FechaVto, ", "") & _
            IIf(Not esPresupuesto, tablaVentas & ".TicketbaiQR, ", "") & _
            "F.TipoPago, " & tablaVentas & ".DescripcionPago, " & _
            "F.Codigo AS CodigoFPago, " & _
            "F.Nombre AS NombreFPago, " & _
            "F.CodigoDPago, " & _
            "F.NombreDPago, " & _
            "F.DiasPago1, " & _
            "F.DiasPago2, " & _
            "F.DiasPago3, " & _
            "F.IbanCliente, " & _
            "F.CodigoBanco, " & _
            "F.BancoCliente, " & _
            "F.NumeroDocOriginal, " & _
            "F.NombreSupervisor, " & _
            "F.NombreEmpleado, " & _
            "F.Observaciones AS ObservacionesPago, " & _
            "F.Activa AS FormaPagoActiva" & _
            " FROM " & tablaVentas & " LEFT JOIN FormasPago F ON " & tablaVentas & ".FormaPago = F.IdCodigo" & _
            " WHERE " & tablaVentas & ".Venta = " & NumeroVentaImprimir


        ' Also restricts the billing client and billing shop columns to the same values.
        If miconexion.idCliente > -1 Then
            SELECT_SQL = SELECT_SQL & " AND " & tablaVentas & ".Cliente = " & miconexion.idCliente & " AND ClienteFacturacion = " & miconexion.idCliente
            If miconexion.tienda > -1 Then
                SELECT_SQL = SELECT_SQL & " AND " & tablaVentas & ".Tienda = " & miconexion.tienda & " AND TiendaFacturacion = " & miconexion.tienda
            End If

        End If

        consultasql = miconexion.ConsultaBD_DataTableReader(SELECT_SQL)

        ' If no header row matches, the row loop is skipped and rows keep only line values, so
        ' Numerico11 stays unset and the "sin pagare" remark is not added.
        If consultasql.Read = True Then

            totalObservaciones = consultasql!TotalObservaciones
            If IsDBNull(consultasql!PorcentajeDto) = False Then

                If consultasql!PorcentajeDto <> 0 Then
                    Tipo_Dto_Factura = "Descuento"
                    Dto_Total_Factura = consultasql!PorcentajeDto
                End If
            End If

            ' Checked after the discount, so when both are non-zero the rappel wins: discount 5
            ' and rappel 3 give "Rappel" with 3.
            If IsDBNull(consultasql!PorcentajeRappel) = False Then

                '27/01/2010 Incidencia anterior 108
                If consultasql!PorcentajeRappel <> 0 Then
                    Tipo_Dto_Factura = "Rappel"
                    Dto_Total_Factura = consultasql!PorcentajeRappel
                End If
            End If


            ' For a reduced invoice the header TotalBase is taken off the summed base and total:
            ' summed base 100 and header base 20 give 80; the total is rounded to NumeroDecimales
            ' with halves away from zero.
            If VentaFacturaReducida Then

                BaseImponible = BaseImponible - consultasql!TotalBase

                Impte_Total_Factura = Math.Round(Impte_Total_Factura - consultasql!TotalBase, NumeroDecimales, MidpointRounding.AwayFromZero)

            End If


            ' Header values are copied onto every line row so the report can print them from any
            ' row.
            For Each productos As DatosListados In listados
                productos.Texto31 = IIf(VentaFacturaReducida, "A.", "")

                productos.Numerico30 = NumeroDecimales

                productos.Numerico7 = BaseImponible
                productos.Numerico8 = Impte_Iva_Factura
                productos.Numerico9 = Impte_Total_Factura

                productos.Numerico10 = consultasql!TotalBase
                productos.Numerico11 = consultasql!TotalObservaciones
                productos.Texto21 = Tipo_Dto_Factura
                productos.Numerico20 = Dto_Total_Factura
                productos.Fecha1 = consultasql!Fecha

                productos.Texto20 = textoVtoRepeticiones


                ' With one or more due dates the payment method fields are shown; with zero the
                ' row reads "Contado" with blank payment fields.
                If consultasql!NumeroVencimientos > 0 Then
                    Dim Codigo1 As String = ""
                    Dim Nombre1 As String = ""
                    Dim Codigo3 As String = ""
                    Dim CodigoCC1 As String = ""
                    Dim CodigoD1 As String = ""
                    Dim NombreD1 As String = ""
                    Dim DescripcionPago1 As String = ""
                    Dim DescripcionPago2 As String = ""
                    Dim NombreCC1 As String = ""

                    Dim UtilizaIban As Boolean = False

                    If UtilizaIban Then
                        productos.Texto8 = Codigo1
                        productos.Texto9 = CodigoD1
                        productos.Texto10 = Nombre1
                        productos.Texto11 = NombreD1
                        productos.Texto12 = DescripcionPago2
                        productos.Texto13 = DescripcionPago1
                        productos.Texto14 = Codigo3
                        productos.Texto15 = CodigoCC1
                        productos.Texto55 = NombreCC1
                    Else

                        ' A null column from the LEFT JOIN becomes an empty string; reading a
                        ' DBNull field does not throw, so IIf evaluating both branches is harmless
                        ' here.
                        productos.Texto8 = IIf(IsDBNull(consultasql!CodigoFPago) = True, "", consultasql!CodigoFPago)
                        productos.Texto9 = IIf(IsDBNull(consultasql!CodigoDPago) = True, "", consultasql!CodigoDPago)
                        productos.Texto11 = IIf(IsDBNull(consultasql!NombreDPago) = True, "", consultasql!NombreDPago)

                        ' Same report fields, two meanings: names and document numbers for quotes
                        ' using shipping data, otherwise description, IBAN, payment type and bank.
                        If esPresupuesto And usarDireccionesEnvio Then
                            productos.Texto10 = IIf(IsDBNull(consultasql!NombreFPago) = True, "", consultasql!NombreFPago)
                            productos.Texto12 = IIf(IsDBNull(consultasql!NumeroDoc) = True, "", consultasql!NumeroDoc)
                            productos.Texto13 = IIf(IsDBNull(consultasql!NumeroDocOriginal) = True, "", consultasql!NumeroDocOriginal)
                            productos.Texto14 = IIf(IsDBNull(consultasql!NombreSupervisor) = True, "", consultasql!NombreSupervisor)
                            productos.Texto15 = IIf(IsDBNull(consultasql!NombreEmpleado) = True, "", consultasql!NombreEmpleado)

                        Else
                            productos.Texto10 = IIf(IsDBNull(consultasql!DescripcionPago) = True, "", consultasql!DescripcionPago)
                            productos.Texto12 = IIf(IsDBNull(consultasql!IbanCliente) = True, "", consultasql!IbanCliente)
                            productos.Texto13 = IIf(IsDBNull(consultasql!TipoPago) = True, "", consultasql!TipoPago)
                            productos.Texto14 = IIf(IsDBNull(consultasql!CodigoBanco) = True, "", consultasql!CodigoBanco)
                            productos.Texto15 = IIf(IsDBNull(consultasql!BancoCliente) = True, "", consultasql!BancoCliente)
                        End If

                        ' Texto45 is left unset in the cash branch, so those rows later receive
                        ' the translated "sin obra" text.
                        productos.Texto45 = IIf(IsDBNull(consultasql!CodigoCCCliente) = True, "", consultasql!CodigoCCCliente)

                    End If

                Else
                    productos.Texto8 = "Contado"
                    productos.Texto9 = ""
                    productos.Texto10 = ""
                    productos.Texto11 = ""
                    productos.Texto12 = ""
                    productos.Texto13 = ""
                    productos.Texto14 = ""
                    productos.Texto15 = ""
                End If

                ' Document kind label; invoices with promissory notes may overwrite it, and it is
                ' translated at the end.
                productos.Texto16 = IIf(esPresupuesto, "Presupuesto", "Factura")
                productos.Texto1 = IIf(nombreFichero.Length = 0, "", nombreFichero)
                productos.Texto2 = IIf(TextoCabecera2.Length = 0, "", TextoCabecera2)
                productos.Texto7 = IIf(TextoCabecera7.Length = 0, "", TextoCabecera7)
                productos.Texto3 = IIf(TextoCabecera3.Length = 0, "", TextoCabecera3)
                productos.Texto6 = IIf(TextoCabecera6.Length = 0, "", TextoCabecera6)
                productos.Texto4 = IIf(TextoCabecera4.Length = 0, "", TextoCabecera4)
                productos.Texto5 = IIf(TextoCabecera5.Length = 0, "", TextoCabecera5)
                productos.Texto25 = IIf(TipoImpresion.Length = 0, "", TipoImpresion)
                productos.Texto26 = IIf(TextoCabecera26.Length = 0, "", TextoCabecera26)
                productos.Texto27 = IIf(TextoCabecera27.Length = 0, "", TextoCabecera27)
                productos.Texto34 = textoOfertaCliente
                productos.Texto35 = ImagenCabeceraFactura
                productos.Texto36 = TipoFactura

                ' Compared case-sensitively to "Fs", unlike the upper-cased check that set
                ' TipoFactura, so "FS" takes the other branch here.
                If TipoImpresion = "Fs" Then
                    If esPresupuesto = False Then
                        Dim numFacturaRD As String = ObtenerNumFacturaRD(miconexion, NumeroVentaImprimir)
                        If numFacturaRD.Length > 0 Then
                            productos.Texto17 = numFacturaRD
                        End If
                    End If
                Else
                    ' Builds optional "year/" prefix, then for invoices numeroFactura, "/" and
                    ' zeros; Str puts a leading space before positive numbers, so sale 123 gives
                    ' length 4, relleno 4 and the 0 To 4 loop appends five zeros: "A" becomes
                    ' "A/00000".
                    productos.Texto17 = IIf(mostrarAnioLibre, Year(consultasql!Fecha) & "/", "")
                    If esPresupuesto = False Then
                        productos.Texto17 = productos.Texto17 & numeroFactura
                        If productos.Texto17.Length > 0 Then
                            productos.Texto17 = productos.Texto17 & "/"
                            Dim relleno As Integer = 8 - Str(NumeroVentaImprimir).Length
                            For i As Integer = 0 To (relleno)
                                productos.Texto17 = productos.Texto17 & "0"
                            Next
                        End If
                    End If
                End If


                productos.Texto22 = MensajeFactura
                productos.Texto28 = MensajeFactura2
                productos.Numerico29 = Retencion
                productos.Numerico28 = SumaPorcentajesReList

                ' A work code of -1 sets the cash text used for the remarks when no promissory
                ' note is found.
                If IsDBNull(consultasql!CodigoObra) = False Then
                    If consultasql!CodigoObra = -1 Then
                        textoContadoPagare = FuncionesPedidos.constantes.obraActual
                    End If
                End If
                ' Example: days 30 and 60 with DiasPago3 null and FechaVto null give "Días de
                ' pago: 30, 60 - Fecha vencimiento: " followed by the sale date.
                If esPresupuesto = False Then
                    textoVencimiento = "Días de pago: " & IIf(IsDBNull(consultasql!DiasPago1) = True, "", consultasql!DiasPago1)
                    textoVencimiento = textoVencimiento & IIf(IsDBNull(consultasql!DiasPago2) = True, "", ", " & consultasql!DiasPago2)
                    textoVencimiento = textoVencimiento & IIf(IsDBNull(consultasql!DiasPago3) = True, "", ", " & consultasql!DiasPago3)
                    textoVencimiento = textoVencimiento & " - Fecha vencimiento: "
                    textoVencimiento = textoVencimiento & IIf(IsDBNull(consultasql!FechaVto) = True, consultasql!Fecha, consultasql!FechaVto)
                End If

                ' The document number is appended to the invoice message unless the lower-cased
                ' connection string contains the fixed marker, in which case only Texto23 receives
                ' the shipments text.
                If esPresupuesto = True AndAlso IsDBNull(consultasql!NumeroDoc) = False Then
                    If LCase(miconexion.conexion.ConnectionString).Contains("pecas") = False Then
                        productos.Texto22 = productos.Texto22 & FuncionesPedidos.constantes.doctransf & consultasql!NumeroDoc
                    Else
                        productos.Texto23 = FuncionesPedidos.constantes.expediciones
                    End If
                End If


                If observaciones.Length > 0 Then productos.Memo1 = observaciones

                ' Only history rows have TicketbaiQR, so the esPresupuesto check must stay before
                ' reading that column.
                If TicketbaiActivado AndAlso esPresupuesto = False AndAlso IsDBNull(consultasql!TicketbaiQR) = False Then
                    productos.Texto56 = "TicketBai Qr: " & consultasql!TicketbaiQR
                End If

            Next

        End If

        ' Both column sets are aliased to Lineas, TipoIvaF, Lineast, codigosql and Comprado so one
        ' reading loop serves either query.
        Dim TotalComprado As Double = 0.0
        Dim listaLineasSubInforme As List(Of DatosListados) = New List(Of DatosListados)
        If idFacturaReduc > 0 Then
            If VentaFacturaReducida = False Then
                SELECT_SQL = "SELECT idFactura as Lineas,TipoIva as TipoIvaF," & _
                "NombreEnlace as Lineast,CuentaGasto as codigosql,ImporteIva as Comprado " & _
                "FROM " & tablaLineasVentas & " WHERE Id = " & idFacturaReduc
            Else
                SELECT_SQL = "SELECT IdFacturaVenta as Lineas,TipoIva as TipoIvaF,CodigoProducto as Lineast," & _
                "CodigoFactura as codigosql,ImporteIva as Comprado " & _
                "FROM " & tablaLineasVentas & " WHERE Id = " & idFacturaReduc
            End If

        Else
            If VentaFacturaReducida = False Then
                SELECT_SQL = "SELECT idFactura as Lineas,TipoIva as TipoIvaF," & _
                "NombreEnlace as Lineast,CuentaGasto as codigosql,ImporteIva as Comprado " & _
                "FROM " & tablaLineasVentas & " WHERE Venta = " & NumeroVentaImprimir
            Else
                SELECT_SQL = "SELECT IdFacturaVenta as Lineas,TipoIva as TipoIvaF,CodigoProducto as Lineast," & _
                "CodigoFactura as codigosql,ImporteIva as Comprado " & _
                "FROM " & tablaLineasVentas & " WHERE Venta = " & NumeroVentaImprimir
            End If

        End If


        If miconexion.idCliente > -1 Then

            SELECT_SQL = SELECT_SQL & " AND " & tablaLineasVentas & ".Cliente = " & miconexion.idCliente
            If miconexion.tienda > -1 Then
                SELECT_SQL = SELECT_SQL & " AND " & tablaLineasVentas & ".Tienda = " & miconexion.tienda
            End If
        End If

        ' Highest Lineas first; rows whose Lineas is 0 are dropped while reading.
        SELECT_SQL = SELECT_SQL & " ORDER BY Lineas DESC"

        consultasql = miconexion.ConsultaBD_DataTableReader(SELECT_SQL)
        While consultasql.Read = True
            If consultasql!Lineas <> 0 Then
                Dim VConsql As DatosListados = New DatosListados

                VConsql.Numerico1 = consultasql!Lineas
                VConsql.Numerico2 = consultasql!TipoIvaF
                VConsql.Numerico3 = consultasql!codigosql
                VConsql.Numerico4 = consultasql!Comprado

                TotalComprado = TotalComprado + consultasql!Comprado

                VConsql.Texto34 = textoOfertaCliente
                VConsql.Numerico30 = NumeroDecimales
                listaLineasSubInforme.Add(VConsql)
            End If

        End While

        quitarMensaje()

        ' True when the sale is marked ContadoPagado or at least one promissory note exists;
        ' either way the cash and "sin pagare" remarks are suppressed.
        Dim pagareEncontrado As Boolean = False

        If esPresupuesto = False Then
            ' listados(0) is read only when the invoice has at least one line; with none, 0 is used.
            ' Numerico11 holds TotalObservaciones only if the header row was found.
            Dim importePendiente As Double = If(listados.Count > 0, listados(0).Numerico11, 0)
            ' Rounds the pending amount to two decimals by formatting it as text and converting it
            ' back.
            importePendiente = FormatNumber(importePendiente, 2)
            Dim buscarPagares As Boolean = False

            ' Always reads Ventas, whatever tablaVentas is; with no matching row neither flag is
            ' set, so no notes are searched and pagareEncontrado stays False.
            SELECT_SQL = "SELECT ContadoPagado FROM Ventas WHERE NumFactura = " & NumeroVentaImprimir
            If miconexion.idCliente > -1 Then
                SELECT_SQL = SELECT_SQL & " AND Cliente = " & miconexion.idCliente
                If miconexion.tienda > -1 Then
                    SELECT_SQL = SELECT_SQL & " AND Tienda = " & miconexion.tienda
                End If
            End If

            consultasql = miconexion.ConsultaBD_DataTableReader(SELECT_SQL)
            If consultasql.Read = True Then
                If consultasql!ContadoPagado = 0 Then
                    buscarPagares = True
                Else
                    pagareEncontrado = True
                End If
            End If

            If buscarPagares Then
                Dim esVentaActual As Boolean = True
                ' VentaActual is compared with the Boolean's text, "True" or "False", so notes are
                ' matched to the current or history sale.
                If tablaVentas = ClaseGeneral.tablas.HistoricoPedidos Then
                    esVentaActual = False
                Else
                    esVentaActual = True
                End If

                SELECT_SQL = "SELECT Fecha, Importe, NumeroPagare FROM Pagares WHERE NumFactura = " & NumeroVentaImprimir & " AND VentaActual = '" & esVentaActual & "'"
                If miconexion.idCliente > -1 Then
                    SELECT_SQL = SELECT_SQL & " AND Cliente = " & miconexion.idCliente & " AND ClientePagare = " & miconexion.idCliente
                    If miconexion.tienda > -1 Then
                        SELECT_SQL = SELECT_SQL & " AND Tienda = " & miconexion.tienda & " AND TiendaPagare = " & miconexion.tienda
                    End If
                End If
                SELECT_SQL = SELECT_SQL & " ORDER BY Fecha"

                consultasql = miconexion.ConsultaBD_DataTableReader(SELECT_SQL)
                ' Notes are read in date order and each reduces the pending amount: pending 100
                ' with notes 40 and 60 gives remarks showing Pendiente 60 and then 0.
                Dim tablaPagares As DataTable = miconexion.ConsultaBD_DataTable(SELECT_SQL)
                If tablaPagares.Rows.Count > 0 Then
                    pagareEncontrado = True
                    For Each fila As DataRow In tablaPagares.Rows
                        importePendiente = Math.Round(importePendiente - fila!Importe, NumeroDecimales, MidpointRounding.AwayFromZero)
                        Dim pagare As DatosListados = New DatosListados
                        pagare.Texto1 = fila!Fecha & " Pagaré: " & fila!Importe & " - " & fila!NumeroPagare & " Pendiente: " & Math.Round(importePendiente, 2, MidpointRounding.AwayFromZero)
                        listaObservaciones.Add(pagare)
                    Next
                End If

                If esPresupuesto = False Then
                    If idFacturaReduc <= 0 Then
                        If System.Math.Round(importePendiente, 2, MidpointRounding.AwayFromZero) <= 0 Then
                            ' When notes cover the pending amount (rounded to cents, at or below
                            ' zero), Update_BD_Local is called on tablaVentas with TxtPagare for
                            ' this invoice number; skipped when filtering by a reduced-invoice id.
                            miconexion.Update_BD_Local(tablaVentas, ClaseGeneral.Campos.TxtPagare, "Numfactura=" & NumeroVentaImprimir)
                        End If
                    End If
                End If

                ' Overrides Texto16 on every row; the new label is still translated in the final
                ' loop.
                If MuestraPagos Then
                    For Each linea As DatosListados In listados
                        linea.Texto16 = "Factura con pagarés"
                    Next
                End If
            End If
        End If


#Region "Observaciones"

        ' A cash or work text takes precedence over the "sin pagare" remark. That remark appears
        ' only when the invoice has a line and TotalObservaciones is non-zero.
        If pagareEncontrado = False Then
            ' The cash remark is followed by a due-date remark built from textoVencimiento, which
            ' stays empty for quotes.
            If textoContadoPagare.Length > 0 Then
                Dim pagare As DatosListados = New DatosListados
                pagare.Texto1 = "Contado (" & textoContadoPagare
                listaObservaciones.Add(pagare)

                pagare = New DatosListados
                pagare.Texto1 = "Vencimiento: " & textoVencimiento
                listaObservaciones.Add(pagare)
            Else
                If listados.Count > 0 AndAlso listados(0).Numerico11 <> 0 Then
                    Dim dato As DatosListados = New DatosListados
                    dato.Texto1 = IIf(esPresupuesto, "Presupuesto", "Factura") & " sin pagare"
                    listaObservaciones.Add(dato)
                End If
            End If
        End If


#End Region

        ' QR data is attached only to non-ticket invoices with TicketBAI enabled.
        If Not TicketVenta Then
            If esPresupuesto = False Then


                If TicketbaiActivado Then

                    Dim qrTicketBai As String = ""
                    Dim Texto As String = ""

                    If TicketbaiActivado Then

                        ' Reads the stored QR value and the text to encode; nulls become empty
                        ' strings, and no row leaves both empty.
                        Dim tablaQR As DataTableReader = miconexion.ConsultaBD_DataTableReader("SELECT tbai_qr, tbai_texto_impresion FROM Ventas WHERE NumFactura = " & NumeroVentaImprimir)
                        If tablaQR.Read = True Then
                            qrTicketBai = IIf(IsDBNull(tablaQR![tbai_qr]), "", tablaQR![tbai_qr])
                            Texto = IIf(IsDBNull(tablaQR![tbai_texto_impresion]), "", tablaQR![tbai_texto_impresion])
                        End If
                        tablaQR.Close()


                        ' Texto32 carries the stored QR value itself, separate from the generated
                        ' image path in Texto33.
                        If qrTicketBai.Length > 0 Then
                            For Each producto In listados
                                producto.Texto32 = qrTicketBai
                            Next
                        End If

                        Dim alt As Single = 30
                        Dim TextoQR As String = Texto
                        If TextoQR.Length > 0 Then


                            ' White background and black modules, passed to the encoder as ARGB
                            ' integers.
                            Dim colorFondo As Color = Color.FromArgb(255, 255, 255, 255)
                            Dim background As Integer = colorFondo.ToArgb()
                            colorFondo = Color.FromArgb(255, 0, 0, 0)
                            Dim foreground As Integer = colorFondo.ToArgb()

                            ' Byte mode with UTF-8 encoding so any characters in the text can be
                            ' encoded; each module is drawn 3 pixels wide.
                            Dim qrCodeEncoder As QRCodeEncoder = New QRCodeEncoder()
                            qrCodeEncoder.QRCodeEncodeMode = QRCodeEncoder.ENCODE_MODE.BYTE
                            qrCodeEncoder.QRCodeScale = 3
                            qrCodeEncoder.QRCodeVersion = 0
                            qrCodeEncoder.QRCodeBackgroundColor = Color.FromArgb(background)
                            qrCodeEncoder.QRCodeForegroundColor = Color.FromArgb(foreground)

                            ' The image is written to a fixed QR.png in the attachments folder,
                            ' replaced on every call; Texto33 is set only after the save succeeds,
                            ' and any exception leaves the rows without an image path.
                            Try
                                Dim imagen As Image = qrCodeEncoder.Encode(TextoQR, System.Text.Encoding.UTF8)
                                alt = imagen.Height
                                imagen.Save(Application.StartupPath & utilidades.constantes.CARPETA_ARCHIVOS_ADJUNTOS & "QR.png", ImageFormat.Png)
                                imagen.Dispose()
                                For Each producto In listados
                                    producto.Texto33 = Application.StartupPath & utilidades.constantes.CARPETA_ARCHIVOS_ADJUNTOS & "QR.png"
                                Next

                            Catch ex As Exception

                            End Try

                        End If

                    End If
                End If
            End If
        End If

        ' For "Fs" invoices the invoice type text from ObtenerTipoFacturaRD becomes the title in
        ' Texto50; otherwise the fixed titles are used.
        Dim TipoFacturaNumFact As String = ""
        If TipoImpresion = "Fs" Then
            If esPresupuesto = False Then
                TipoFacturaNumFact = ObtenerTipoFacturaRD(miconexion, NumeroVentaImprimir)
            End If
        End If


        ' Label texts are passed through traducirTexto once per row so the report prints them in
        ' the connection's language.
        For Each linea In listados
            linea.Texto16 = traducirTexto(miconexion, linea.Texto16)
            linea.Texto48 = traducirTexto(miconexion, "dto.")
            linea.Texto51 = traducirTexto(miconexion, "dto")
            linea.Texto29 = traducirTexto(miconexion, "base")
            ' Reduced invoices keep the "A." prefix set earlier; other rows get the translated
            ' "R.E.:" label.
            If Not VentaFacturaReducida Then linea.Texto31 = traducirTexto(miconexion, "R.E.:")
            linea.Texto52 = traducirTexto(miconexion, "cuota")
            linea.Texto53 = traducirTexto(miconexion, "total")
            ' Fills the work text only when no account code was set from the header.
            If String.IsNullOrEmpty(linea.Texto45) Then linea.Texto45 = traducirTexto(miconexion, "sin obra")
            linea.Texto44 = traducirTexto(miconexion, "obra: ")
            linea.Texto47 = traducirTexto(miconexion, "TICKET REGALO")
            linea.Texto46 = traducirTexto(miconexion, "no facturable")

            linea.Texto37 = traducirTexto(miconexion, "desde ")
            linea.Texto38 = traducirTexto(miconexion, "hasta ")
            linea.Texto39 = traducirTexto(miconexion, "observaciones")
            linea.Texto40 = traducirTexto(miconexion, "pagaré ")
            linea.Texto43 = traducirTexto(miconexion, "a ftas.sin pago")
            linea.Texto41 = traducirTexto(miconexion, "ctas?")
            linea.Texto42 = traducirTexto(miconexion, "n/n")

            ' Quotes get the translated fixed validity text; invoices use the type text when one
            ' was found, else "Factura".
            If esPresupuesto = True Then
                linea.Texto50 = traducirTexto(miconexion, "Presupuesto válido 15 días")
            Else
                If TipoFacturaNumFact.Length > 0 Then
                    linea.Texto50 = traducirTexto(miconexion, TipoFacturaNumFact)
                Else
                    linea.Texto50 = traducirTexto(miconexion, "Factura")
                End If
            End If

        Next

        ' The report takes its main and sub-report data from these fields, replacing any lists
        ' from a previous call.
        listaResultado = listados
        listaSubInforme = listaLineasSubInforme

        ' A non-zero discount or rappel sets TieneIRPF; this method never sets it back to False.
        If Not Dto_Total_Factura = 0 Then
            TieneIRPF = True
        End If

    End Sub

End Class
