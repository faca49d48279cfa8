' Builds the data rows for printing a sale ticket or a budget. It reads the sale's lines grouped
' by amount, totals them with tax, and picks the report template. It then copies header, payment
' and address fields from the joined invoice row onto every line row. A second query fills rows
' for the subreport. Cash sales add their line history to listaObservaciones, and when
' TicketbaiActivado is set a QR image is written to disk and its path is stored on each row.
' Results go out through the shared fields listaResultado, listaSubInforme, listaObservaciones and
' TieneIRPF, so NumeroVentaImprimir, esPresupuesto, bdConexion and the other class fields must be
' set before the call.
Imports Configuracion
Imports ConexionBD
Imports Utilidades
Imports System.IO
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.QRCodeEncoder
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Text
Imports Microsoft.Reporting.WinForms
Imports Redimensionar

Partial Public Class GenerarListado

    ''' <summary>
    ''' Takes no arguments and returns nothing. Every input is a class field, and every result is
    ''' written back to class fields at the end.
    ''' </summary>
    Public Sub CrearListadoBoleta()
        ' Starts as Operario and gets a suffix only for client 1 abono or devolucion tickets. It
        ' ends up in Texto1, falling back to "Numero cliente" when empty.
        Dim nombreTicket As String = Operario
        ' Once any line sets one of these flags it stays set. A single matching line is enough to
        ' switch the template for client 1.
        Dim EsAbono As Boolean = False
        Dim EsDevolucion As Boolean = False
        Dim listaSalida As New List(Of DatosListados)
        Dim texto24 As String = ""
        ' Holds the deposit or change amount from the invoice row. Any nonzero value at the end
        ' sets TieneIRPF.
        Dim vencimientoFac As Double = 0
        ' facturaTotal sums net Importe, importeTotal sums Importe plus Impuestos, and
        ' importeRecargo sums only Impuestos.
        Dim facturaTotal As Double = 0
        Dim importeTotal As Double = 0
        Dim importeRecargo As Double = 0
        Dim fechaFactura As DateTime = Date.Now
        Dim TextoVerifactu As String = ""
        Dim TextoObsAdic As String = ""
        Dim UsarDireccionesEnvio As Boolean = False

        ' Budgets read the fixed Numero_E and Numero_FL columns. Other documents read the column
        ' names configured in NombreCampoNumero_E and NombreCampoNumero_FL.
        Dim campoNumero_E As String = BaseDatosECI.nombreTabla + ".Numero_E"
        Dim campoNumero_FL As String = BaseDatosECI.nombreTabla + ".Numero_FL"
        If Not esPresupuesto Then
            campoNumero_E = BaseDatosECI.nombreTabla + "." + NombreCampoNumero_E
            campoNumero_FL = BaseDatosECI.nombreTabla + "." + NombreCampoNumero_FL
        End If

        If esPresupuesto Then
            ' Only budgets can switch the address fields to the shipping columns; every other
            ' document keeps the company and route columns.
            UsarDireccionesEnvio = UsarDatosEnvio()
        End If

        ' An SQL condition handed to the report through Texto36. With EUR as main currency (any
        ' case, via UCase) it keeps articles with a non-empty Moneda; otherwise it keeps articles
        ' not in EUR.
        Dim cadenaMoneda As String = BaseDatosECI.nombreTablaArticulos + ".Moneda != 'EUR'"
        If UCase(MonedaPrincipal) = "EUR" Then
            cadenaMoneda = BaseDatosECI.nombreTablaArticulos + ".Moneda != ''"
        End If

        ' conEnlace decides two things: whether each line amount shown includes tax, and whether
        ' the deposit is subtracted from the totals.
        conEnlace = ComprobarEnlace(campoNumero_E, NumeroVentaImprimir)

        ' Grouping by the number columns plus Unidades, Recargo and Importe merges identical lines
        ' into one row. TImporteLinea is their summed Importe, and Impuestos is each
        ' Importe*IvaP/100 cast to money and summed. Example: two lines of Importe 10 at IvaP 21
        ' give one row with Importe 10, TImporteLinea 20 and Impuestos 4.2.
        Dim consulta As String = "SELECT " + campoNumero_E + ", " + campoNumero_FL + ", Unidades, Recargo, Importe, sum(Unidades) as TUnidades," _
                + " sum(Importe) as TImporteLinea, sum(CAST((" + BaseDatosECI.nombreTabla + ".Importe * " + BaseDatosECI.nombreTabla + ".IvaP / 100) AS money)) as Impuestos FROM " + BaseDatosECI.nombreTabla _
                + " INNER JOIN " + BaseDatosECI.nombreTablaArticulos _
                + " ON " + BaseDatosECI.nombreTabla + ".id_Articulo = " + BaseDatosECI.nombreTablaArticulos + ".id WHERE " + campoNumero_FL + " = " + CStr(NumeroVentaImprimir)

        ' An idCliente of -1 means no client filter. The shop filter is only added inside a client
        ' filter.
        If bdConexion.idCliente > -1 Then
            consulta += " and id_Cliente = " + CStr(bdConexion.idCliente)
            If bdConexion.tienda > -1 Then
                consulta += " and id_Tienda = " + CStr(bdConexion.tienda)
            End If
        End If

        consulta += " GROUP BY " + campoNumero_E + ", " + campoNumero_FL + ", Unidades, Recargo, Importe"
        Dim readerEmp As DataTableReader = bdConexion.ConsultaBD_DataTableReader(consulta)

        While readerEmp.Read

            Dim DL As New DatosListados

            DL.Numerico1 = NumeroVentaImprimir
            ' The columns are read by their unqualified configured names, because the result set
            ' carries no table prefix.
            DL.Texto18 = readerEmp.Item(NombreCampoNumero_FL)
            DL.Texto19 = readerEmp.Item(NombreCampoNumero_E)

            If Not EsAbono Then
                ' This match is case-sensitive. The DEVOLUCION check below upper-cases the text
                ' first.
                If readerEmp.Item(NombreCampoNumero_E).ToString.Contains("ENTREGA A CUENTA") Then
                    EsAbono = True
                End If
            End If

            If Not EsDevolucion Then
                If UCase(readerEmp.Item(NombreCampoNumero_E)).ToString.Contains("DEVOLUCION") Then
                    EsDevolucion = True
                End If
            End If

            ' Numerico2 takes the single-line Unidades, not the grouped TUnidades, while Numerico3
            ' holds the grouped amount.
            DL.Numerico2 = readerEmp.Item("Unidades")
            DL.Numerico3 = readerEmp.Item("TImporteLinea")
            DL.Numerico4 = readerEmp.Item("Impuestos")
            DL.Numerico5 = readerEmp.Item("Recargo")
            DL.Numerico6 = readerEmp.Item("Importe")

            ' Without conEnlace the shown amount includes tax. Example: Importe 10 with Impuestos
            ' 2.1 gives Numerico6 = 12.1.
            If Not conEnlace Then
                DL.Numerico6 = readerEmp.Item("Importe") + readerEmp.Item("Impuestos")
            End If

            DL.Texto30 = ""

            ' Each grouped row adds its single-line Importe once, together with its Impuestos,
            ' which is already the group's summed tax.
            facturaTotal += readerEmp.Item("Importe")
            importeTotal += readerEmp.Item("Importe") + readerEmp.Item("Impuestos")
            importeRecargo += readerEmp.Item("Impuestos")

            listaSalida.Add(DL)

        End While
        ' The default template is used unless a file named by rutaInforme exists under Resources.
        readerEmp.Close()
        Dim rutaNewDos As String = System.Windows.Forms.Application.StartupPath + "\Resources\notaRepartoTiendaPDF.rdlc"
        If Not IsDBNull(rutaInforme) OrElse rutaInforme.Length > 0 Then
            If File.Exists(System.Windows.Forms.Application.StartupPath + "\Resources\" + rutaInforme) Then
                rutaNewDos = System.Windows.Forms.Application.StartupPath + "\Resources\" + rutaInforme
            End If
        End If

        ' For client 1 the choice here replaces any template picked above. Abono takes priority
        ' over devolucion.
        If bdConexion.idCliente = 1 Then
            If EsAbono Then
                rutaNewDos = System.Windows.Forms.Application.StartupPath + "\Resources\notaRepartoTiendaTicketAbono.rdlc"
                nombreTicket = "_Ticket_abono"
            ElseIf EsDevolucion Then
                rutaNewDos = System.Windows.Forms.Application.StartupPath + "\Resources\notaRepartoTiendaTicketRebajas.rdlc"
                nombreTicket = "_Ticket_rebajas"
            Else
                rutaNewDos = System.Windows.Forms.Application.StartupPath + "\Resources\notaRepartoTiendaTicket.rdlc"
            End If
        End If

        ' Budgets select the shipping address, the rest the company and shipping route.
        consulta = "SELECT Numero_FL as NumeroDocumento, Codigo_Cliente_Albaran, Modo_Pago, Forma_Pago, Importe_A_Cuenta_A,Cambio, Observaciones_L, Notas, " _
            + BaseDatosECI.nombreTablaFacturasCli + ".Numero_Factura, " + BaseDatosECI.nombreTablaFacturasCli + ".Fecha_Factura" _
            & IIf(esPresupuesto, ", " + BaseDatosECI.nombreTabla + ".Nombre_Envio, poblacion_Envio, Provincia_Envio, cpostal_envio, pais_envio", ", idEmpresa, nombre_Via_Envio, Nombre_Envio, Numero_Envio, poblacion_Envio") _
            & " FROM " + BaseDatosECI.nombreTabla _
            & " INNER JOIN " + BaseDatosECI.nombreTablaFacturasCli _
            & " ON " + BaseDatosECI.nombreTabla + ".Numero_Factura = " + BaseDatosECI.nombreTablaFacturasCli + ".Numero_FF" _
            & " where " + campoNumero_FL + " = " & NumeroVentaImprimir
        If bdConexion.idCliente > -1 Then
            consulta += " and " + BaseDatosECI.nombreTabla + ".id_Cliente = " + CStr(bdConexion.idCliente) + " and " + BaseDatosECI.nombreTablaFacturasCli + ".id_Cliente = " + CStr(bdConexion.idCliente)
            If bdConexion.tienda > -1 Then
                consulta += " and " + BaseDatosECI.nombreTabla + ".id_Tienda = " + CStr(bdConexion.tienda) + " and " + BaseDatosECI.nombreTablaFacturasCli + ".id_Tienda = " + CStr(bdConexion.tienda)
            End If
        End If

        ' Only the first joined row is read, and its values are applied to every output row. With
        ' no row, the line rows keep empty header and payment fields.
        readerEmp = bdConexion.ConsultaBD_DataTableReader(consulta)

        If readerEmp.Read Then
            If Not IsDBNull(readerEmp.Item("Importe_A_Cuenta_A")) Then
                If readerEmp.Item("Importe_A_Cuenta_A") <> 0 Then
                    texto24 = "Entrega a cuenta"
                    vencimientoFac = readerEmp.Item("Importe_A_Cuenta_A")
                End If
            End If
            ' When both deposit and change are nonzero, change wins, because it is checked second
            ' and overwrites texto24 and vencimientoFac.
            If Not IsDBNull(readerEmp.Item("Cambio")) Then
                If readerEmp.Item("Cambio") <> 0 Then
                    texto24 = "Cambio"
                    vencimientoFac = readerEmp.Item("Cambio")
                End If
            End If
            ' A null deposit counts as 0.
            Dim importeACuenta As Double = IIf(IsDBNull(readerEmp.Item("Importe_A_Cuenta_A")), 0, readerEmp.Item("Importe_A_Cuenta_A"))
            ' Only with conEnlace is the deposit subtracted. Example: facturaTotal 100.456 minus
            ' deposit 30 with NumeroDecimales 2 rounds to 70.46. importeTotal is reduced but not
            ' rounded.
            If conEnlace Then
                importeTotal = importeTotal - importeACuenta
                facturaTotal = Math.Round(facturaTotal - importeACuenta, NumeroDecimales, MidpointRounding.AwayFromZero)
            End If
            ' The same totals and header values are copied onto every row, so the report can read
            ' them from whichever row it uses.
            For Each DL As DatosListados In listaSalida
                DL.Texto31 = IIf(conEnlace, "", "Importe pagado")
                DL.Numerico30 = NumeroDecimales
                DL.Numerico7 = importeTotal
                DL.Numerico8 = importeRecargo
                DL.Numerico9 = facturaTotal
                DL.Numerico10 = importeACuenta
                DL.Numerico11 = IIf(IsDBNull(readerEmp.Item("Cambio")), 0, readerEmp.Item("Cambio"))
                DL.Texto21 = texto24
                DL.Numerico20 = vencimientoFac
                DL.Fecha1 = readerEmp.Item("Fecha_Factura")
                ' numeroFactura is a class field, not the Numero_Factura column of the row.
                DL.Texto20 = numeroFactura
                ' A Numero_Factura above 0 means the sale is invoiced and has payment data. Zero
                ' or less prints "Contado" with blank payment slots.
                If readerEmp.Item("Numero_Factura") > 0 Then

                    Dim textoModoPago As String = ""
                    Dim textoModoPago2 As String = ""
                    Dim textoModoPago3 As String = ""

                    Dim textoImporteModoPago As String = ""

                    Dim textoFormaPago As String = ""
                    Dim textoFormaPago2 As String = ""
                    Dim textoFormaPago3 As String = ""

                    Dim textoImporteFormaPago As String = ""

                    Dim CambioPago As String = ""

                    Dim EncontradoPagos As Boolean = False

                    ' The Pagos table is used only when UsarNuevaTablaPagos is set and a row
                    ' exists for this sale. Otherwise payment data comes from the joined row's own
                    ' columns.
                    If UsarNuevaTablaPagos Then
                        Dim consultaPagos As String = "Select * from Pagos where (Id_Documento = " + CStr(NumeroVentaImprimir) + ")"
                        Dim cPagos As DataTableReader = bdConexion.ConsultaBD_DataTableReader(consultaPagos)

                        ' Only the first Pagos row for the document is read.
                        If cPagos.Read Then
                            textoModoPago = IIf(IsDBNull(cPagos("ModoPago")) = True, "", cPagos("ModoPago"))
                            textoModoPago2 = IIf(IsDBNull(cPagos("ModoPago2")) = True, "", cPagos("ModoPago2"))
                            textoModoPago3 = IIf(IsDBNull(cPagos("ModoPago3")) = True, "", cPagos("ModoPago3"))

                            textoImporteModoPago = IIf(IsDBNull(cPagos("ModoPagoImporte")) = True, "", cPagos("ModoPagoImporte"))

                            textoFormaPago = IIf(IsDBNull(cPagos("FormaPago")) = True, "", cPagos("FormaPago"))
                            textoFormaPago2 = IIf(IsDBNull(cPagos("FormaPago2")) = True, "", cPagos("FormaPago2"))
                            textoFormaPago3 = IIf(IsDBNull(cPagos("FormaPago3")) = True, "", cPagos("FormaPago3"))

                            textoImporteFormaPago = IIf(IsDBNull(cPagos("FormaPagoImporte")) = True, "", cPagos("FormaPagoImporte"))

                            CambioPago = IIf(IsDBNull(cPagos("CambioEntrega")) = True, "", cPagos("CambioEntrega"))

                            EncontradoPagos = True
                        End If
                        cPagos.Close()
                    End If

                    If EncontradoPagos Then

                        ' The slots do not follow modo/forma order. Texto12 gets the forma amount,
                        ' Texto13 forma 3, Texto14 modo 3 and Texto15 the modo amount, and the
                        ' report layout has to match this mapping.
                        DL.Texto8 = textoModoPago
                        DL.Texto9 = textoFormaPago
                        DL.Texto10 = textoModoPago2
                        DL.Texto11 = textoFormaPago2
                        DL.Texto12 = textoImporteFormaPago
                        DL.Texto13 = textoFormaPago3
                        DL.Texto14 = textoModoPago3
                        DL.Texto15 = textoImporteModoPago
                        DL.Texto45 = CambioPago
                    Else
                        ' On this path Texto10 and Texto12 to Texto15 carry address data instead
                        ' of the second and third payment methods.
                        DL.Texto8 = IIf(IsDBNull(readerEmp.Item("Modo_Pago")) = True, "", readerEmp.Item("Modo_Pago"))
                        DL.Texto9 = IIf(IsDBNull(readerEmp.Item("Forma_Pago")) = True, "", readerEmp.Item("Forma_Pago"))
                        DL.Texto11 = IIf(IsDBNull(readerEmp.Item("Codigo_Cliente_Albaran")) = True, "", readerEmp.Item("Codigo_Cliente_Albaran"))

                        ' The budget query selects Provincia, cpostal and pais, while the other
                        ' query selects idEmpresa, route, number and town. The branch taken
                        ' decides which of these columns are read.
                        If esPresupuesto And UsarDireccionesEnvio Then
                            DL.Texto10 = IIf(IsDBNull(readerEmp.Item("Nombre_Envio")) = True, "", readerEmp.Item("Nombre_Envio"))
                            DL.Texto12 = IIf(IsDBNull(readerEmp.Item("poblacion_Envio")) = True, "", readerEmp.Item("poblacion_Envio"))
                            DL.Texto13 = IIf(IsDBNull(readerEmp.Item("Provincia_Envio")) = True, "", readerEmp.Item("Provincia_Envio"))
                            DL.Texto14 = IIf(IsDBNull(readerEmp.Item("cpostal_envio")) = True, "", readerEmp.Item("cpostal_envio"))
                            DL.Texto15 = IIf(IsDBNull(readerEmp.Item("pais_envio")) = True, "", readerEmp.Item("pais_envio"))
                        Else
                            DL.Texto10 = IIf(IsDBNull(readerEmp.Item("idEmpresa")) = True, "", readerEmp.Item("idEmpresa"))
                            DL.Texto12 = IIf(IsDBNull(readerEmp.Item("nombre_Via_Envio")) = True, "", readerEmp.Item("nombre_Via_Envio"))
                            DL.Texto13 = IIf(IsDBNull(readerEmp.Item("Nombre_Envio")) = True, "", readerEmp.Item("Nombre_Envio"))
                            DL.Texto14 = IIf(IsDBNull(readerEmp.Item("Numero_Envio")) = True, "", readerEmp.Item("Numero_Envio"))
                            DL.Texto15 = IIf(IsDBNull(readerEmp.Item("poblacion_Envio")) = True, "", readerEmp.Item("poblacion_Envio"))
                        End If

                        DL.Texto45 = IIf(IsDBNull(readerEmp.Item("Notas")) = True, "", readerEmp.Item("Notas"))
                    End If
                Else
                    DL.Texto8 = "Contado"
                    DL.Texto9 = ""
                    DL.Texto10 = ""
                    DL.Texto11 = ""
                    DL.Texto12 = ""
                    DL.Texto13 = ""
                    DL.Texto14 = ""
                    DL.Texto15 = ""
                End If

                ' Each header text falls back to a fixed label when its source class field is
                ' empty.
                DL.Texto16 = IIf(esPresupuesto, "Espera de confirmacíón por parte del cliente.", "Identificación fiscal VAT")
                DL.Texto1 = IIf(nombreTicket.Length = 0, "Numero cliente", nombreTicket)
                DL.Texto2 = IIf(NombreOperario.Length = 0, "Operario", NombreOperario)
                DL.Texto7 = IIf(TextoTermino.Length = 0, "Termino", TextoTermino)
                DL.Texto3 = IIf(NumeroTarjeta.Length = 0, "Numero TARJETA", NumeroTarjeta)

                DL.Texto6 = IIf(TextoNumeroFactura.Length = 0, "Espera de emisión de factura", TextoNumeroFactura)
                DL.Texto4 = IIf(rutaQR.Length = 0, "", rutaQR)
                DL.Texto5 = IIf(rutaQRVerifactu.Length = 0, "Firma existente", rutaQRVerifactu)
                DL.Texto25 = IIf(MonedaPrincipal.Length = 0, "", MonedaPrincipal)

                If TextoFirmaAdicional.Length = 0 Then
                    DL.Texto26 = ""
                Else
                    DL.Texto26 = TextoFirmaAdicional
                End If
                DL.Texto27 = IIf(TextoNumSerie.Length = 0, "", TextoNumSerie)
                DL.Texto34 = separadorCabecera
                DL.Texto35 = rutaNewDos
                DL.Texto36 = cadenaMoneda
                ' Builds the invoice prefix: optional year, then SerieFactura, then zero padding.
                ' Str adds a leading space to non-negative numbers, so for sale 123 Str gives
                ' length 4 and the loop from 0 to 4 adds five zeros. Those five zeros plus the
                ' three digits make eight.
                DL.Texto17 = IIf(MostrarAnioFactura, CStr(Year(readerEmp.Item("Fecha_Factura"))) + "/", "")
                If Not esPresupuesto Then
                    DL.Texto17 = DL.Texto17 + SerieFactura
                    ' Padding is added only when the prefix is not empty, meaning a year or a
                    ' series is present.
                    If DL.Texto17.Length > 0 Then
                        DL.Texto17 = DL.Texto17 + "/"
                        For contador As Integer = 0 To 8 - Str(NumeroVentaImprimir).Length
                            DL.Texto17 = DL.Texto17 + "0"
                        Next
                    End If
                End If
                DL.Texto22 = TextoPieFactura
                DL.Texto28 = TextoCabecera
                DL.Numerico29 = DescuentoGeneral
                DL.Numerico28 = RecargoGeneral
                If Not IsDBNull(readerEmp.Item("Observaciones_L")) Then
                    ' An Observaciones_L of -1 sets TextoVerifactu. That later adds the signature
                    ' lines to the observations, but only when no payment was recorded.
                    If readerEmp.Item("Observaciones_L") = -1 Then
                        TextoVerifactu = "GET POSDEVICE"
                    End If
                End If
                ' Memo1 is filled only when the class field Observaciones is not empty; otherwise
                ' it keeps its default.
                If Observaciones.Length > 0 Then
                    DL.Memo1 = Observaciones
                End If
            Next
        End If

        ' Rows for the subreport, kept apart from the line rows in listaSalida.
        Dim listaSubInformeDatos As New List(Of DatosListados)

        ' Without conEnlace the season and local observation columns are aliased to the same names
        ' as the conEnlace columns. This lets the loop below read both cases the same way.
        If Not conEnlace Then
            consulta = "select Observaciones_Temporada as Observaciones_L, Observaciones_en_locales as Observaciones1 from " + BaseDatosECI.nombreTabla _
                    + " where Numero_FL = " + CStr(NumeroVentaImprimir)
        Else
            consulta = "select Observaciones_L, Observaciones as Observaciones1 from " + BaseDatosECI.nombreTabla _
                        + " where Numero_FL = " + CStr(NumeroVentaImprimir)
        End If

        If bdConexion.idCliente > -1 Then
            consulta += " and id_Cliente = " + CStr(bdConexion.idCliente)
            If bdConexion.tienda > -1 Then
                consulta += " and id_Tienda = " + CStr(bdConexion.tienda)
            End If
        End If

        ' This filter uses the fixed Numero_E name, even when other queries use the configured
        ' column names.
        consulta += " and Numero_E IS NOT NULL"

        readerEmp = bdConexion.ConsultaBD_DataTableReader(consulta)

        While readerEmp.Read

            Dim DL As New DatosListados

            ' Observaciones_L is copied into three numeric slots, and the report picks whichever
            ' it uses.
            DL.Numerico1 = readerEmp.Item("Observaciones1")
            DL.Numerico2 = readerEmp.Item("Observaciones_L")
            DL.Numerico3 = readerEmp.Item("Observaciones_L")
            DL.Numerico4 = readerEmp.Item("Observaciones_L")
            DL.Texto34 = separadorCabecera
            DL.Numerico30 = NumeroDecimales

            listaSubInformeDatos.Add(DL)

        End While

        ' Later queries still go through bdConexion after this point.
        CerrarConexion()

        ' Set when the sale is invoiced or has cash lines. When set, it suppresses the extra
        ' observation lines added below.
        Dim PagoRealizado As Boolean = False

        If Not esPresupuesto Then
            ' listaSalida(0) is read only when the sale has at least one line. With none, the
            ' value is 0.
            Dim sumaUd As Double = If(listaSalida.Count > 0, listaSalida(0).Numerico11, 0)
            Dim contado As Boolean = False
            consulta = "select * from " + BaseDatosECI.nombreTabla + " where Numero_FL = " + CStr(NumeroVentaImprimir)
            If bdConexion.idCliente > -1 Then
                consulta += " and id_Cliente = " + CStr(bdConexion.idCliente)
                If bdConexion.tienda > -1 Then
                    consulta += " and id_Tienda = " + CStr(bdConexion.tienda)
                End If
            End If
            readerEmp = bdConexion.ConsultaBD_DataTableReader(consulta)

            If readerEmp.Read Then
                ' The first row's Numero_Factura decides the case: 0 means a cash sale, anything
                ' else means invoiced. With no row, both flags stay False.
                If readerEmp.Item("Numero_Factura") = 0 Then
                    contado = True
                Else
                    PagoRealizado = True
                End If
            End If

            If contado Then
                Dim impuestosExentos As Boolean = True

                ' A Numero_E of exactly "SI" selects non-exempt lines, and any other value selects
                ' exempt ones. CStr of the Boolean gives "True" or "False", which is compared with
                ' the Exento column.
                If readerEmp.Item(NombreCampoNumero_E).ToString = "SI" Then
                    impuestosExentos = False
                Else
                    impuestosExentos = True
                End If

                ' CONVERT style 103 formats FechaOperacion as dd/mm/yyyy inside the
                ' NumeroDocumento text.
                Dim consultaArticulos As String = "select 'Facturado el ' + CONVERT(varchar, " + BaseDatosECI.nombreTabla + ".FechaOperacion, 103) as NumeroDocumento, " + BaseDatosECI.nombreTabla + ".Unidades, " + BaseDatosECI.nombreTabla + ".Importe, " + _
                    BaseDatosECI.nombreTabla + ".Concepto, FechaOperacion, " + BaseDatosECI.nombreTabla + ".FechaEntrega, " _
                     + BaseDatosECI.nombreTabla + ".FechaRecepcion, " + BaseDatosECI.nombreTabla + ".IvaP, " + BaseDatosECI.nombreTabla + ".Recargo" _
                    + " from " + BaseDatosECI.nombreTabla _
                    + " where Numero_FL = " + CStr(NumeroVentaImprimir) _
                    + " and " + BaseDatosECI.nombreTabla + ".Numero_Factura = 0 and " + BaseDatosECI.nombreTabla + ".Exento = '" + CStr(impuestosExentos) + "'"

                If bdConexion.idCliente > -1 Then
                    consultaArticulos += " and id_Cliente = " + CStr(bdConexion.idCliente) + " and id_Cliente_Factura = " + CStr(bdConexion.idCliente)
                    If bdConexion.tienda > -1 Then
                        consultaArticulos += " and id_Tienda = " + CStr(bdConexion.tienda) + " and id_Tienda_Factura = " + CStr(bdConexion.tienda)
                    End If
                End If

                consultaArticulos += " order by " + BaseDatosECI.nombreTabla + ".FechaOperacion"

                readerEmp = bdConexion.ConsultaBD_DataTableReader(consultaArticulos)

                ' The history loop iterates this DataTable, not the reader opened just above.
                Dim datosArticulosContado As DataTable = bdConexion.ConsultaBD_DataTable(consultaArticulos)

                If datosArticulosContado.Rows.Count > 0 Then
                    PagoRealizado = True

                    For Each r As DataRow In datosArticulosContado.Rows

                        ' sumaUd starts from the first row's Cambio and drops by each line's
                        ' units, rounded. Example: starting at 10, lines of 3 and 2.5 print
                        ' "Uds:7" and then "Uds:4.5".
                        sumaUd = Math.Round(sumaUd - r("Unidades"), NumeroDecimales, MidpointRounding.AwayFromZero)
                        listaObservaciones.Add(New DatosListados With {
                                    .Texto1 = r("FechaOperacion") & " " & r("Unidades") & " " & r("Concepto") & " Uds:" & sumaUd})

                    Next

                End If

                ' When MuestraPagos is set, "Pagado" replaces the Texto16 label on every row.
                If MuestraPagos Then
                    For Each DL As DatosListados In listaSalida
                        DL.Texto16 = "Pagado"
                    Next
                End If
            End If
        End If

        ' The signature lines take priority. The VAT label line is added only when there is no
        ' signature and the first row has a nonzero change.
        If Not PagoRealizado Then
            If TextoVerifactu.Length > 0 Then

                listaObservaciones.Add(New DatosListados With {
                        .Texto1 = "Num Firma: " + TextoVerifactu})
                listaObservaciones.Add(New DatosListados With {
                        .Texto1 = "Hash de char.: " + TextoObsAdic})
            Else
                ' The Count check guards the index. Numerico11 holds the Cambio value copied from
                ' the invoice row.
                If listaSalida.Count > 0 AndAlso listaSalida(0).Numerico11 <> 0 Then
                    listaObservaciones.Add(New DatosListados With {
                        .Texto1 = IIf(esPresupuesto, "Espera de confirmacíón por parte del cliente.", "Identificación fiscal VAT") & " : "})

                End If
            End If
        End If

        If Not esPresupuesto Then
            If TicketbaiActivado Then

                Dim ObservacionesDirecto As String = ""
                Dim ObservacionesVerifactu As String = ""

                If TicketbaiActivado Then
                    ' The fixed Facturas_Ventas table is queried with the sale number as
                    ' Numero_Factura, and only its first row is read.
                    Dim readerTickeBai As DataTableReader = bdConexion.ConsultaBD_DataTableReader("select TextoTBAI, datosTBAI from Facturas_Ventas where Numero_Factura = " + CStr(NumeroVentaImprimir))
                    If readerTickeBai.Read Then

                        ObservacionesDirecto = IIf(IsDBNull(readerTickeBai("TextoTBAI")) = True, "", readerTickeBai("TextoTBAI"))

                        ObservacionesVerifactu = IIf(IsDBNull(readerTickeBai("datosTBAI")) = True, "", readerTickeBai("datosTBAI"))

                    End If
                    readerTickeBai.Close()

                    ' TextoTBAI reaches Texto32 only when it is not empty.
                    If ObservacionesDirecto.Length > 0 Then

                        For Each DL As DatosListados In listaSalida

                            DL.Texto32 = ObservacionesDirecto
                        Next
                    End If

                    Dim ticketbaiSize As Single = 30

                    Dim informacionTBAI As String = ObservacionesVerifactu
                    ' The QR is encoded from the datosTBAI text as UTF-8 bytes, at scale 3, in
                    ' black on an opaque white background.
                    If informacionTBAI.Length > 0 Then
                        Dim colorFondo As Integer = Color.FromArgb(255, 255, 255, 255).ToArgb
                        Dim colorTexto As Integer = Color.FromArgb(255, 0, 0, 0).ToArgb
                        Dim enc As New QRCodeEncoder
                        enc.QRCodeEncodeMode = QRCodeEncoder.ENCODE_MODE.BYTE
                        enc.QRCodeScale = 3
                        enc.QRCodeVersion = 0

                        enc.QRCodeBackgroundColor = Color.FromArgb(colorFondo)
                        enc.QRCodeForegroundColor = Color.FromArgb(colorTexto)
                        Try
                            ' Any encoding or save failure is swallowed. The rows then keep no
                            ' Texto33, so the report gets no QR path. Each call overwrites the
                            ' same qrticket.png under Resources.
                            Dim img2 As Image = enc.Encode(informacionTBAI, System.Text.Encoding.UTF8)


                            ticketbaiSize = img2.Height

                            img2.Save(System.Windows.Forms.Application.StartupPath + "\Resources\qrticket.png", System.Drawing.Imaging.ImageFormat.Png)
                            img2.Dispose()
                            For Each DL As DatosListados In listaSalida

                                DL.Texto33 = System.Windows.Forms.Application.StartupPath + "\Resources\qrticket.png"
                            Next
                        Catch ex As Exception
                        End Try

                    End If
                End If

            End If
        End If

        ' Every label is looked up through bdConexion once per row, and some keys fill more than
        ' one field, such as Textotexto42 for Texto48, Texto44 and Texto46.
        For Each DL As DatosListados In listaSalida

            DL.Texto48 = traducirTexto(bdConexion, "Textotexto42")
            DL.Texto51 = traducirTexto(bdConexion, "Textotexto44")

            DL.Texto29 = traducirTexto(bdConexion, "texto27")
            DL.Texto31 = traducirTexto(bdConexion, "texto29")
            DL.Texto52 = traducirTexto(bdConexion, "texto30")
            DL.Texto53 = traducirTexto(bdConexion, "texto31")
            DL.Texto45 = traducirTexto(bdConexion, "Textotexto41")
            DL.Texto44 = traducirTexto(bdConexion, "Textotexto42")
            DL.Texto47 = traducirTexto(bdConexion, "Textotexto43")
            DL.Texto46 = traducirTexto(bdConexion, "Textotexto42")
            DL.Texto37 = traducirTexto(bdConexion, "texto13")
            DL.Texto38 = traducirTexto(bdConexion, "texto08")
            DL.Texto39 = traducirTexto(bdConexion, "Textotexto44")
            DL.Texto40 = traducirTexto(bdConexion, "Textotexto45")
            DL.Texto43 = traducirTexto(bdConexion, "Textotexto46")
            DL.Texto41 = traducirTexto(bdConexion, "texto11")
            DL.Texto42 = traducirTexto(bdConexion, "Textotexto40")
            DL.Texto50 = traducirTexto(bdConexion, "Textotexto45")
        Next

        ' Hands the results to the class fields that the caller reads after this method returns.
        listaResultado = listaSalida
        listaSubInforme = listaSubInformeDatos

        ' Any nonzero deposit or change sets TieneIRPF. This method never sets it back to False.
        If Not vencimientoFac = 0 Then
            TieneIRPF = True
        End If
    End Sub

End Class
