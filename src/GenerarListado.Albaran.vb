' Builds the data rows for a delivery-note report of the sale in NumeroVentaImprimir, as
' DatosListados records that the report reads. The sale's lines are read from Ventas first, which
' adds up the totals and notes any IVA4/IVA5 codes. A header row then stamps those totals, the
' addresses, company texts, logo and rectification data onto every line record, so it must come
' after the line loop. A second Ventas query fills the sub-report list, and payment rows lower a
' running balance and are written as observations. Translated captions come last, and results are
' left in the shared fields listaResultado, listaSubInforme and listaObservaciones.
Imports ConexionBD
Imports Utilidades
Imports System.IO
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports Configuracion
Imports Microsoft.Reporting.WinForms

Partial Public Class GenerarListado
#Region "funciones Listados"

#Region "Albaran"
    ''' <summary>
    ''' Depends on shared state set beforehand: NumeroVentaImprimir, bdConexion with its
    ''' idCliente/tienda scope, the company texts, ModoBlanco and MuestraPagos. It adds to
    ''' listaObservaciones rather than replacing it, except for the clear near the end.
    ''' </summary>
    Public Sub CrearListadoAlbaran()
        Dim EmpresaCIF As String = cabeceraEmpresa
        Dim conIVATipo4 As Boolean = False
        Dim conIVATipo5 As Boolean = False

        Dim listaFacturaActual As New List(Of DatosListados)
        Dim TextoRecargoEquivalencia As String = ""
        Dim porcentajeRecargoEquivalencia As Double = 0
        Dim totalSinIVAFacturaRecargoImporte As Double = 0
        Dim TotalIVAFactura As Double = 0
        Dim TotalFactura As Double = 0
        Dim FechaImpresion As Date = Date.Now
        Dim textoFormaPago As String = ""
        Dim numeroAlbaranLogo As String = ""


        ' This is the default address caption. For idCliente 1 in ModoBlanco, the header's
        ' formaVenta may replace it, and it is copied to Texto16/Texto26 on each record.
        Dim direccionUsar As String = tradHT(53821)


        Dim usarDireccionesEnvio As Boolean = False

        ' Chooses which of the two address column sets fills Texto10 and Texto12–15 when no
        ' PresupuestosProveedor data replaces them.
        usarDireccionesEnvio = UsarDatosEnvio()


        Dim RazonEncabezadoFac As String = "Detalle de Ventas"


        Dim consultaBD As String
        Dim dr1 As DataTableReader
        Dim rutaLogo As String
        Dim RazonEncabezadoAlbaran As String

        Dim dtbuscar As DataTable

        Dim nulo As Boolean
        Dim TotalConImpuestosSinRedondear As Double
        Dim unidadesNegativo As Boolean

        ' UCase makes the comparison case-insensitive, so "rectificativa" also switches the report
        ' title.
        If UCase(numSerieRectificada) = "RECTIFICATIVA" Then
            RazonEncabezadoFac = "Albarán Rectificativo"
        End If


        ' RecargoEquivalencia is a shared field. It decides whether line amounts include the
        ' surcharge, whether header totals are reduced, and which Total formula the sub-report
        ' query uses.
        RecargoEquivalencia = CompruebaRecargoEquivalencia(tradHT(44151), NumeroVentaImprimir)

        ' Total rounds base plus IVA to 2 decimals before applying the discount. For example, base
        ' 100, IVA 21 and discount 10 give 121 × 0.9 = 108.9.
        consultaBD = "SELECT *, ROUND((BaseImponible+IVA),2)*(1-(PorcentajeDescuento/100)) AS Total FROM Ventas WHERE NumeroVenta = " & NumeroVentaImprimir
        ' Not x <= -1 means x >= 0, so a negative idCliente disables scoping. The tienda filter is
        ' only added when the company filter is.
        If Not bdConexion.idCliente <= -1 Then
            consultaBD += " AND idEmpresa = " & bdConexion.idCliente
            If Not bdConexion.tienda <= -1 Then
                consultaBD += " AND Tienda = " & bdConexion.tienda
            End If
        End If


        dr1 = bdConexion.ConsultaBD_DataTableReader(consultaBD)

        ' Each Ventas row becomes one line record, while the totals below build up across all
        ' rows.
        While dr1.Read
            Dim datoFacturaActual As New DatosListados
            datoFacturaActual.Numerico1 = NumeroVentaImprimir
            datoFacturaActual.Texto18 = dr1("numcliente")
            datoFacturaActual.Texto19 = dr1("codigo")

            ' The flags only go from False to True. IVA4 is matched case-sensitively, but the IVA5
            ' code is upper-cased first, so "iva5" matches while "iva4" does not.
            If Not conIVATipo4 Then
                If dr1("codigo").ToString.Contains("IVA4") Then
                    conIVATipo4 = True
                End If
            End If
            If Not conIVATipo5 Then
                If UCase(dr1("codigo")).ToString.Contains("IVA5") = True Then
                    conIVATipo5 = True
                End If
            End If
            datoFacturaActual.Numerico2 = dr1("PorcentajeDescuento")


            datoFacturaActual.Numerico3 = dr1("PorcentajeIRPF")
            datoFacturaActual.Numerico4 = dr1("baseImponible")
            datoFacturaActual.Numerico5 = dr1("IVA")
            datoFacturaActual.Numerico6 = dr1("Importe")
            ' Without recargo, the line amount includes the row's RecargoEquivalencia column:
            ' Importe 50 plus 2.6 shows 52.6. With recargo, Importe is shown alone.
            If Not RecargoEquivalencia Then
                datoFacturaActual.Numerico6 = dr1("Importe") + dr1("RecargoEquivalencia")
            End If
            ' These sums are not rounded here. Rounding happens only where the header recargo is
            ' subtracted.
            totalSinIVAFacturaRecargoImporte += dr1("Importe")

            TotalIVAFactura += (dr1("Importe") + dr1("baseImponible"))
            TotalFactura += dr1("baseImponible")

            listaFacturaActual.Add(datoFacturaActual)


        End While
        dr1.Close()


        ' The default logo path is replaced only when the company logo file exists under \logos.
        rutaLogo = Application.StartupPath & tradHT(102531)

        If Not IsDBNull(logoEmpresa) OrElse logoEmpresa.Length > 0 Then
            If File.Exists(Application.StartupPath & "\logos\" & logoEmpresa) = True Then
                rutaLogo = Application.StartupPath & "\logos\" & logoEmpresa
            End If
        End If


        ' For idCliente 1 this overrides the logo choice above and sets the CIF text. It depends
        ' on the flags from the line loop, and IVA4 takes precedence over IVA5.
        If bdConexion.idCliente = 1 Then
            If conIVATipo4 Then
                rutaLogo = Application.StartupPath & "\logos\logoIVATipo4.jpg"
                EmpresaCIF = "H00000000 Titular Ejemplo"
            ElseIf conIVATipo5 Then
                rutaLogo = Application.StartupPath & "\logos\logoIVATipo5.jpg"
                EmpresaCIF = "B00000000 Empresa Ejemplo, S.L."
            Else
                rutaLogo = Application.StartupPath & "\logos\logoJoyeria.jpg"
            End If
        End If


        ' Stays empty unless ModoBlanco and idCliente 1, in which case an extra argument fragment
        ' goes between the two translated query pieces.
        RazonEncabezadoAlbaran = ""
        If ModoBlanco Then
            If bdConexion.idCliente = 1 Then
                RazonEncabezadoAlbaran = ",'BajaCalidad')"
            End If
        End If
        consultaBD = tradHT(118963) & RazonEncabezadoAlbaran & tradHT(115967) & NumeroVentaImprimir
        If bdConexion.idCliente > -1 Then
            consultaBD = consultaBD & " AND (idEmpresa = " & bdConexion.idCliente & " OR idEmpresa = " & bdConexion.idCliente & ")"
            If bdConexion.tienda > -1 Then
                consultaBD = consultaBD & tradHT(116336) & bdConexion.tienda & tradHT(89251) & bdConexion.tienda
            End If
        End If


        dr1 = bdConexion.ConsultaBD_DataTableReader(consultaBD)

        ' Only the first header row is used. When none is found, the line records keep only their
        ' line fields, and Texto31 is filled later with a default caption.
        If dr1.Read Then
            ' formaVenta 1 gives "HH" and 2 gives "OPA". Any other value, or null, keeps the
            ' default caption. "OPA" later empties the observations.
            If ModoBlanco AndAlso bdConexion.idCliente = 1 Then
                If Not IsDBNull(dr1("formaVenta")) Then
                    If dr1("formaVenta") = 1 Then
                        direccionUsar = "HH"
                    ElseIf dr1("formaVenta") = 2 Then
                        direccionUsar = "OPA"
                    End If
                End If
            End If

            ' The two percentage columns are checked in order, so when both are non-zero the
            ' second one sets the text and percentage.
            If Not IsDBNull(dr1(tradHT(56721))) Then
                If dr1(tradHT(56721)) <> 0 Then
                    TextoRecargoEquivalencia = tradHT(99314)
                    porcentajeRecargoEquivalencia = dr1(tradHT(56721))
                End If
            End If
            If Not IsDBNull(dr1(tradHT(56760))) Then
                If dr1(tradHT(56760)) <> 0 Then
                    TextoRecargoEquivalencia = tradHT(99323)
                    porcentajeRecargoEquivalencia = dr1(tradHT(56760))
                End If
            End If

            ' The header surcharge is taken off both accumulators, but only the second is rounded,
            ' to redondeo decimals away from zero. With redondeo 2, 10.005 becomes 10.01.
            If RecargoEquivalencia Then
                TotalIVAFactura = TotalIVAFactura - dr1("RecargoEquivalencia")
                totalSinIVAFacturaRecargoImporte = Math.Round(totalSinIVAFacturaRecargoImporte - dr1("RecargoEquivalencia"), redondeo, MidpointRounding.AwayFromZero)
            End If


            ' The header values are copied onto every line record so the report can read them from
            ' any row.
            For Each registro As DatosListados In listaFacturaActual
                registro.Texto31 = IIf(RecargoEquivalencia, tradHT(24949), tradHT(26716))
                registro.Numerico30 = redondeo
                registro.Numerico7 = TotalIVAFactura
                registro.Numerico8 = TotalFactura
                registro.Numerico9 = totalSinIVAFacturaRecargoImporte
                registro.Numerico10 = dr1("RecargoEquivalencia")
                registro.Numerico11 = dr1("totalSinIVA")
                registro.Texto21 = TextoRecargoEquivalencia
                registro.Numerico20 = porcentajeRecargoEquivalencia
                registro.Fecha1 = dr1("fechaFactura")
                registro.Texto20 = ObservacionesFacturas
                Dim DatosClientesFacturaDireccion As String = ""
                Dim DatosClientesFacturaDir2 As String = ""
                Dim DatosClientesFacturaCP2 As String = ""
                Dim DatosClientesFacturaPoblacion2 As String = ""
                Dim DatosClientesFacturaProvincia2 As String = ""
                Dim DatosClientesFacturaPais2 As String = ""
                Dim DatosClientesFacturaNC2 As String = ""
                Dim DatosClientesFacturaTel2 As String = ""

                Dim UsarDatosFactura As Boolean = False

                ' The same PresupuestosProveedor query runs once per line record. A found row
                ' replaces all eight address fields, with nulls turned into "".
                If ModoBlanco Then
                    Dim consultaEncabezadoFactura As String = "SELECT * FROM PresupuestosProveedor WHERE NumeroVenta=" & NumeroVentaImprimir & tradHT(120575)
                    Dim drDatosEnvio As DataTableReader = bdConexion.ConsultaBD_DataTableReader(consultaEncabezadoFactura)
                    If drDatosEnvio.Read Then
                        DatosClientesFacturaDireccion = IIf(IsDBNull(drDatosEnvio(tradHT(9733))), "", drDatosEnvio(tradHT(9733)))
                        DatosClientesFacturaDir2 = IIf(IsDBNull(drDatosEnvio(tradHT(110326))), "", drDatosEnvio(tradHT(110326)))
                        DatosClientesFacturaCP2 = IIf(IsDBNull(drDatosEnvio(tradHT(110355))), "", drDatosEnvio(tradHT(110355)))
                        DatosClientesFacturaPoblacion2 = IIf(IsDBNull(drDatosEnvio(tradHT(110384))), "", drDatosEnvio(tradHT(110384)))
                        DatosClientesFacturaProvincia2 = IIf(IsDBNull(drDatosEnvio(tradHT(24728))), "", drDatosEnvio(tradHT(24728)))
                        DatosClientesFacturaPais2 = IIf(IsDBNull(drDatosEnvio(tradHT(24742))), "", drDatosEnvio(tradHT(24742)))
                        DatosClientesFacturaNC2 = IIf(IsDBNull(drDatosEnvio(tradHT(110413))), "", drDatosEnvio(tradHT(110413)))
                        DatosClientesFacturaTel2 = IIf(IsDBNull(drDatosEnvio(tradHT(99407))), "", drDatosEnvio(tradHT(99407)))
                        UsarDatosFactura = True
                    End If
                    drDatosEnvio.Close()
                End If

                ' Both branches fill Texto8–Texto15 with the same meaning, so the report layout
                ' does not depend on where the data came from.
                If UsarDatosFactura Then
                    registro.Texto8 = DatosClientesFacturaDireccion
                    registro.Texto9 = DatosClientesFacturaProvincia2
                    registro.Texto10 = DatosClientesFacturaDir2
                    registro.Texto11 = DatosClientesFacturaPais2
                    registro.Texto12 = DatosClientesFacturaTel2
                    registro.Texto13 = DatosClientesFacturaNC2
                    registro.Texto14 = DatosClientesFacturaCP2
                    registro.Texto15 = DatosClientesFacturaPoblacion2
                Else
                    registro.Texto8 = IIf(IsDBNull(dr1(tradHT(9733))), "", dr1(tradHT(9733)))
                    registro.Texto9 = IIf(IsDBNull(dr1(tradHT(24728))), "", dr1(tradHT(24728)))
                    registro.Texto11 = IIf(IsDBNull(dr1(tradHT(24742))), "", dr1(tradHT(24742)))
                    ' Texto8, Texto9 and Texto11 always come from the same header columns. Only
                    ' Texto10 and Texto12–15 switch between the two column sets.
                    If usarDireccionesEnvio Then
                        registro.Texto10 = IIf(IsDBNull(dr1(tradHT(108023))), "", dr1(tradHT(108023)))
                        registro.Texto12 = IIf(IsDBNull(dr1(tradHT(108050))), "", dr1(tradHT(108050)))
                        registro.Texto13 = IIf(IsDBNull(dr1(tradHT(108067))), "", dr1(tradHT(108067)))
                        registro.Texto14 = IIf(IsDBNull(dr1(tradHT(108080))), "", dr1(tradHT(108080)))
                        registro.Texto15 = IIf(IsDBNull(dr1(tradHT(108107))), "", dr1(tradHT(108107)))
                    Else
                        registro.Texto10 = IIf(IsDBNull(dr1(tradHT(99378))), "", dr1(tradHT(99378)))
                        registro.Texto12 = IIf(IsDBNull(dr1(tradHT(99407))), "", dr1(tradHT(99407)))
                        registro.Texto13 = IIf(IsDBNull(dr1(tradHT(99426))), "", dr1(tradHT(99426)))
                        registro.Texto14 = IIf(IsDBNull(dr1(tradHT(99441))), "", dr1(tradHT(99441)))
                        registro.Texto15 = IIf(IsDBNull(dr1(tradHT(99470))), "", dr1(tradHT(99470)))
                    End If
                End If

                ' Texto16 may later be overwritten for every record when MuestraPagos is set.
                registro.Texto16 = direccionUsar
                registro.Texto26 = direccionUsar


                If ModoBlanco AndAlso bdConexion.idCliente = 1 Then
                    registro.Texto26 = ""
                End If

                ' Empty company texts stay empty strings.
                registro.Texto1 = IIf(EmpresaCIF.Length = 0, "", EmpresaCIF)
                registro.Texto2 = IIf(encabezadoEmpresa.Length = 0, "", encabezadoEmpresa)
                registro.Texto7 = IIf(encabezadoAlbaran.Length = 0, "", encabezadoAlbaran)
                registro.Texto3 = IIf(nombreCliente.Length = 0, "", nombreCliente)
                registro.Texto6 = IIf(emailEmpresa.Length = 0, "", emailEmpresa)
                registro.Texto4 = IIf(telefonoEmpresa.Length = 0, "", telefonoEmpresa)
                registro.Texto5 = IIf(webEmpresa.Length = 0, "", webEmpresa)
                registro.Texto34 = pieFactura
                registro.Texto35 = rutaLogo

                registro.Texto36 = RazonEncabezadoFac
                ' IIf evaluates both branches, so Year(fechaFactura) is computed even when the
                ' year is not shown.
                registro.Texto17 = IIf(mostrarAñoFactura, Year(dr1("fechaFactura")), "")
                registro.Texto22 = TextoBonificacionAlbaran
                registro.Texto28 = numSerie

                registro.Texto25 = IIf(numSerieRectificada.Length = 0, "", numSerieRectificada)
                registro.Texto26 = IIf(FechaAlbaranRectificada.Length = 0, "", FechaAlbaranRectificada)
                registro.Texto27 = IIf(porcentajeImpuestosRectificada.Length = 0, "", porcentajeImpuestosRectificada)
                registro.Numerico29 = NumeroAlbaranOriginal
                registro.Numerico28 = IdVentaOrigen


                ' Only -1 sets the payment text. That text is used later only when no payment rows
                ' or non-zero flag were found.
                If Not IsDBNull(dr1(tradHT(99892))) Then
                    If dr1(tradHT(99892)) = -1 Then
                        textoFormaPago = tradHT(99917)
                    End If
                End If

                ' Starts from the concatenated number, adds the optional numbers with ", " when
                ' they are not null, then a separator and a date that falls back to fechaFactura.
                ' Each record rebuilds the same text from the same header row.
                numeroAlbaranLogo = tradHT(99932) & IIf(IsDBNull(dr1("numConcatenado")), "", dr1("numConcatenado"))
                numeroAlbaranLogo &= IIf(IsDBNull(dr1("numConcUsuario")), "", ", " & dr1("numConcUsuario"))
                numeroAlbaranLogo &= IIf(IsDBNull(dr1(tradHT(100012))), "", ", " & dr1(tradHT(100012)))
                numeroAlbaranLogo &= tradHT(100045)
                numeroAlbaranLogo &= IIf(IsDBNull(dr1(tradHT(100096))), dr1("fechaFactura"), dr1(tradHT(100096)))



            Next
        End If

        ' Holds the sub-report rows and is published as listaSubInforme.
        Dim listaFacturaActualAux As New List(Of DatosListados)

        ' With recargo, Total = baseImponible + importe × discount/100. For example, base 100,
        ' importe 21 and discount 10 give 102.1.
        If Not RecargoEquivalencia Then
            consultaBD = "Select *, ROUND((BaseImponible+IVA),2)*(1-(PorcentajeDescuento/100)) AS Total FROM Ventas WHERE NumeroVenta = " & NumeroVentaImprimir
        Else
            consultaBD = "Select *, Importe,(baseImponible+(importe*(PorcentajeDescuento/100))) AS Total FROM Ventas WHERE NumeroVenta = " & NumeroVentaImprimir
        End If
        If bdConexion.idCliente > -1 Then
            consultaBD = consultaBD & " AND idEmpresa = " & bdConexion.idCliente
            If bdConexion.tienda > -1 Then
                consultaBD = consultaBD & " AND Tienda = " & bdConexion.tienda
            End If
        End If
        ' A translated fragment finishes the query after the scope filters.
        consultaBD = consultaBD & tradHT(100708)
        dr1 = bdConexion.ConsultaBD_DataTableReader(consultaBD)
        While dr1.Read

            ' Rows whose first chosen column is zero are left out of the sub-report.
            If dr1(tradHT(100755)) <> 0 Then
                Dim dato As New DatosListados

                dato.Numerico1 = dr1(tradHT(100755))
                dato.Numerico2 = dr1(tradHT(11969))
                dato.Numerico3 = dr1(tradHT(100770))
                dato.Numerico4 = dr1(tradHT(100787))
                dato.Texto34 = pieFactura
                dato.Numerico30 = redondeo
                listaFacturaActualAux.Add(dato)
            End If

        End While

        ' Runs before the payment observations are appended below.
        ObtenerObservacionesVenta()

        nulo = False
        ' The pending balance starts from the header's totalSinIVA as copied onto the line
        ' records, or from 0 when the sale has no lines.
        TotalConImpuestosSinRedondear = If(listaFacturaActual.Count > 0, listaFacturaActual(0).Numerico11, 0)
        unidadesNegativo = False

        ' A returned 0 leads to the payment lookup. A non-zero value sets nulo, which suppresses
        ' the default payment text. No row leaves both flags False.
        consultaBD = tradHT(117094) & NumeroVentaImprimir
        If bdConexion.idCliente > -1 Then
            consultaBD = consultaBD & tradHT(117326) & bdConexion.idCliente
            If bdConexion.tienda > -1 Then
                consultaBD = consultaBD & tradHT(117411) & bdConexion.tienda
            End If
        End If
        dr1 = bdConexion.ConsultaBD_DataTableReader(consultaBD)
        If dr1.Read Then
            If dr1(tradHT(101190)) = 0 Then
                unidadesNegativo = True
            Else
                nulo = True
            End If
        End If

        If unidadesNegativo Then
            consultaBD = tradHT(117490) & NumeroVentaImprimir & tradHT(118114)
            If bdConexion.idCliente > -1 Then
                consultaBD = consultaBD & tradHT(117326) & bdConexion.idCliente & tradHT(101985) & bdConexion.idCliente
                If bdConexion.tienda > -1 Then
                    consultaBD = consultaBD & tradHT(117411) & bdConexion.tienda & tradHT(102040) & bdConexion.tienda
                End If
            End If
            consultaBD = consultaBD & tradHT(102089)
            ' Each payment lowers the running balance, rounded at every step. Starting from 100,
            ' payments of 30 and 25.5 leave 70 and then 44.5, and each observation line shows the
            ' balance left at that point. nulo is set only when payment rows exist.
            dtbuscar = bdConexion.ConsultaBD_DataTable(consultaBD)
            If dtbuscar.Rows.Count > 0 Then
                nulo = True
                For Each filaPago As DataRow In dtbuscar.Rows
                    TotalConImpuestosSinRedondear = Math.Round(TotalConImpuestosSinRedondear - filaPago(tradHT(102134)), redondeo, MidpointRounding.AwayFromZero)
                    Dim observacion As New DatosListados
                    observacion.Texto1 = filaPago("fechaFactura") & tradHT(102145) & filaPago(tradHT(102134)) & tradHT(102170) & filaPago(tradHT(102175)) & tradHT(102192) & TotalConImpuestosSinRedondear
                    listaObservaciones.Add(observacion)
                Next
            End If
        End If

        ' MuestraPagos replaces the caption on every line record, whatever address caption was set
        ' earlier.
        If MuestraPagos Then
            For Each registro As DatosListados In listaFacturaActual
                registro.Texto16 = tradHT(118197)
            Next
        End If

        ' With no payment rows and no non-zero flag, two observations are added (the payment text,
        ' then the number and date built earlier), or a single default observation when no payment
        ' text was set.
        If Not nulo Then
            If textoFormaPago.Length > 0 Then
                Dim observacionPago As New DatosListados
                observacionPago.Texto1 = tradHT(109231) & textoFormaPago
                listaObservaciones.Add(observacionPago)
                observacionPago = New DatosListados
                observacionPago.Texto1 = tradHT(109268) & numeroAlbaranLogo
                listaObservaciones.Add(observacionPago)
            Else
                Dim observacionSinPago As New DatosListados
                observacionSinPago.Texto1 = tradHT(118246)
                listaObservaciones.Add(observacionSinPago)
            End If
        End If

        ' "OPA" removes all observations, including those added by ObtenerObservacionesVenta and
        ' the payment lines.
        If ModoBlanco AndAlso bdConexion.idCliente = 1 Then
            If direccionUsar = "OPA" Then
                listaObservaciones.Clear()
            End If
        End If

        ' The captions are translated again for each record. Texto31 is only filled here when the
        ' header step did not set it.
        For Each registro As DatosListados In listaFacturaActual
            registro.Texto48 = traducirTexto(bdConexion, tradHT(109365))
            registro.Texto51 = traducirTexto(bdConexion, tradHT(109378))
            registro.Texto29 = traducirTexto(bdConexion, tradHT(11134))
            If registro.Texto31 Is Nothing Then registro.Texto31 = traducirTexto(bdConexion, tradHT(109401))
            registro.Texto52 = traducirTexto(bdConexion, tradHT(109416))
            registro.Texto53 = traducirTexto(bdConexion, tradHT(11198))
            registro.Texto45 = traducirTexto(bdConexion, tradHT(46929))
            registro.Texto44 = traducirTexto(bdConexion, tradHT(109427))
            registro.Texto47 = traducirTexto(bdConexion, tradHT(102461))
            registro.Texto46 = traducirTexto(bdConexion, tradHT(109450))
            registro.Texto37 = traducirTexto(bdConexion, tradHT(31509))
            registro.Texto38 = traducirTexto(bdConexion, tradHT(31304))
            registro.Texto39 = traducirTexto(bdConexion, tradHT(102442))
            registro.Texto40 = traducirTexto(bdConexion, tradHT(109477))
            registro.Texto43 = traducirTexto(bdConexion, tradHT(109484))
            registro.Texto41 = traducirTexto(bdConexion, tradHT(31185))
            registro.Texto42 = traducirTexto(bdConexion, tradHT(106726))
            registro.Texto50 = traducirTexto(bdConexion, tradHT(110720))
        Next


        ' listaResultado refers to the same list object that was filled above.
        listaResultado = listaFacturaActual
        listaSubInforme = listaFacturaActualAux

        ' TieneIRPF is only ever set to True here and never reset, so an earlier True value
        ' persists.
        If Not porcentajeRecargoEquivalencia = 0 Then
            TieneIRPF = True
        End If

    End Sub


#End Region


#End Region



End Class
