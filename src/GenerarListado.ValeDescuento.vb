' Builds the row data for a credit or discount document's printout, identified by
' NumeroAbonoImprimir. It first reads the document's lines into a main list while adding up base,
' tax and total subtotals. It then reads the header record and copies totals, the withholding
' concept, payment data, company details and labels into every row. A second line query fills a
' sub-report list with per-rate base and tax amounts. Amounts keep their stored sign only when the
' payment-method text matches one translated value; otherwise they are negated. It finishes by
' adding a footer text and QR image path, and publishes both lists through class fields.
Imports Redimensionar
Imports System.Drawing.Drawing2D

Imports System.IO
Imports Configuracion
Imports System.Math
Imports ThoughtWorks.QRCode.Codec

Partial Public Class GenerarListado


    ''' <summary>
    ''' Takes no parameters and works only on class state. It reads NumeroAbonoImprimir,
    ''' tipoComprobanteImprimir, bdConexion, imagen, decDIVISA and the empresa fields. It writes
    ''' operacionConIRPF, listaResultado, listaSubInforme and TieneIRPF. The line loop must run
    ''' before the header loop, because the header loop copies the subtotals that the line loop
    ''' accumulates.
    ''' </summary>
    Public Sub CrearListadoValeDescuento()
        ' Becomes True once any line's discount column contains a given translated text, and stays
        ' True after that. Its only effect is choosing between the two fixed templates used when
        ' idCliente is 1.
        Dim operacionMenosIRPF As Boolean = False

        Dim lista As List(Of DatosListados) = New List(Of DatosListados)

        Dim conceptoIRPF As String = ""
        Dim importeIRPF As Double = 0
        Dim subTotalAplicandoDescuento As Double
        Dim subTotalBaseIRPF As Double
        Dim subTotalIVA As Double
        Dim fecha As Date = Date.Now
        Dim tituloFacturaRectificativa As String = traducirTexto(8, 111201)
        Dim fechaImpresion As String = ""
        Dim claseTotales As String = traducirTexto(8, 94408)
        ' UCase makes the "FE" comparison case-insensitive. Any other voucher type keeps the
        ' default totals label.
        If UCase(tipoComprobanteImprimir) = "FE" Then
            claseTotales = traducirTexto(8, 56671)
        End If


        Dim textFormaPagoImprimir As String


        ' The payment-method text is compared with traducirTexto(8, 111245) in each amount block
        ' below. When it matches, stored signs are kept; when it does not, the displayed amounts
        ' are negated.
        textFormaPagoImprimir = obtenerFormaPago(traducirTexto(8, 44122), NumeroAbonoImprimir)

        Dim rsAbonos As DataTableReader

        ' Assigned without a local declaration, so this is shared class state. It decides how line
        ' totals, the base subtotal and the sub-report amounts are derived.
        operacionConIRPF = comprobarOperacionIRPF(traducirTexto(8, 44122), NumeroAbonoImprimir)

        Dim idDocumentoAbono As Long = -1
        Dim documento As Long = -1

        Dim consultaAbono As String = traducirTexto(8, 123472) & NumeroAbonoImprimir


        ' The client filter is added only when idCliente is above -1. The store filter sits inside
        ' that check, so a store id is ignored when there is no client id.
        If bdConexion.idCliente > -1 Then
            consultaAbono = consultaAbono & traducirTexto(8, 124096) & bdConexion.idCliente
            If bdConexion.tienda > -1 Then
                consultaAbono = consultaAbono & traducirTexto(8, 124157) & bdConexion.tienda
            End If
        End If


        Dim rsTmp As DataTableReader = bdConexion.ConsultaBD_DataTableReader(consultaAbono)

        ' Each row becomes one DatosListados item. All items later receive the same header totals,
        ' so the report repeats them per line.
        Do While rsTmp.Read
            Dim item As DatosListados = New DatosListados
            item.Numerico1 = NumeroAbonoImprimir

            'fichero documento
            item.Texto18 = IIf(IsDBNull(rsTmp.Item(traducirTexto(8, 95244))), "", rsTmp.Item(traducirTexto(8, 95244)))

            'tiene dto
            item.Texto19 = rsTmp.Item(traducirTexto(8, 36770))
            If Not operacionMenosIRPF Then
                If rsTmp.Item(traducirTexto(8, 36770)).ToString.Contains(traducirTexto(8, 97633)) Then
                    operacionMenosIRPF = True
                End If
            End If

            ' Matching payment text: units, rate and amount columns are copied with their stored
            ' signs.
            If textFormaPagoImprimir = traducirTexto(8, 111245) Then
                item.Numerico2 = rsTmp.Item(traducirTexto(8, 10207))
                item.Numerico3 = rsTmp.Item(traducirTexto(8, 97640))
                item.Numerico4 = rsTmp.Item(traducirTexto(8, 10937))
                item.Numerico5 = rsTmp.Item(traducirTexto(8, 97669))
                item.Numerico6 = rsTmp.Item(traducirTexto(8, 10237))
                ' Without withholding, the extra column 11795 is added to the line total and
                ' pushed away from zero. For example, total -100 with extra 5 gives -105, and
                ' total 100 with extra 5 gives 105.
                If Not operacionConIRPF Then
                    If rsTmp.Item(traducirTexto(8, 10237)) < 0 Then
                        item.Numerico6 = rsTmp.Item(traducirTexto(8, 10237)) - Math.Abs(rsTmp.Item(traducirTexto(8, 11795)))
                    Else
                        item.Numerico6 = rsTmp.Item(traducirTexto(8, 10237)) + rsTmp.Item(traducirTexto(8, 11795))
                    End If
                End If
            Else
                ' Non-matching payment text: columns 10937, 97640 and 10237 are negated, while
                ' columns 10207 and 97669 keep their sign.
                item.Numerico2 = rsTmp.Item(traducirTexto(8, 10207))
                item.Numerico3 = -rsTmp.Item(traducirTexto(8, 97640))
                item.Numerico4 = -rsTmp.Item(traducirTexto(8, 10937))
                item.Numerico5 = rsTmp.Item(traducirTexto(8, 97669))
                item.Numerico6 = -rsTmp.Item(traducirTexto(8, 10237))
                If Not operacionConIRPF Then
                    ' The sum is negated as a whole, with no Abs step. For example, total 100 and
                    ' extra 5 give -105, while total -100 and extra 5 give 95.
                    item.Numerico6 = -(rsTmp.Item(traducirTexto(8, 10237)) + rsTmp.Item(traducirTexto(8, 11795)))
                End If

            End If

            'Desglose de conceptos
            subTotalAplicandoDescuento = subTotalAplicandoDescuento + rsTmp.Item(traducirTexto(8, 10237))

            ' With withholding, each line's base is quantity times the absolute value of column
            ' 97640, so the base adds up positive. For example, 3 × |-12.5| = 37.5.
            If operacionConIRPF Then
                Dim operacion As Double = rsTmp.Item(traducirTexto(8, 10207)) * Math.Abs(rsTmp.Item(traducirTexto(8, 97640)))
                subTotalBaseIRPF = subTotalBaseIRPF + operacion
            Else
                ' Without withholding, the base is the line total plus the tax column, moved away
                ' from zero. For example, -50 and 10.5 give -60.5.
                If rsTmp.Item(traducirTexto(8, 10237)) < 0 Then
                    subTotalBaseIRPF = subTotalBaseIRPF + (rsTmp.Item(traducirTexto(8, 10237)) - Math.Abs(rsTmp.Item(traducirTexto(8, 10937))))
                Else
                    subTotalBaseIRPF = subTotalBaseIRPF + (rsTmp.Item(traducirTexto(8, 10237)) + rsTmp.Item(traducirTexto(8, 10937)))
                End If

            End If

            ' The tax subtotal adds the raw column with no sign handling. Any sign flip is applied
            ' later, in the totals loop.
            subTotalIVA = subTotalIVA + rsTmp.Item(traducirTexto(8, 10937))
            lista.Add(item)
        Loop
        rsTmp.Close()

        ' Starts with the default template path. A background image replaces it only if the file
        ' actually exists under the given folder.
        Dim nombreArchivo As String = Application.StartupPath & traducirTexto(8, 102531)
        'si el documento tiene una imagen de fondo incluimos el path donde esta para poder visualizarlo en el informe
        If Not IsDBNull(imagen) OrElse imagen.Length > 0 Then
            If File.Exists(Application.StartupPath & traducirTexto(8, 34055) & imagen) Then
                nombreArchivo = Application.StartupPath & traducirTexto(8, 34055) & imagen
            End If
        End If

        ' Client 1 always gets one of two fixed templates, which overrides both the default and
        ' the background image chosen above.
        If bdConexion.idCliente = 1 Then
            If operacionMenosIRPF Then
                nombreArchivo = Application.StartupPath & traducirTexto(8, 107444)
            Else
                nombreArchivo = Application.StartupPath & traducirTexto(8, 107584)
            End If

        End If


        ' The header query repeats the client and store ids twice each, under the same nesting
        ' rule as the line query.
        consultaAbono = traducirTexto(8, 124212) & NumeroAbonoImprimir

        If bdConexion.idCliente > -1 Then
            consultaAbono = consultaAbono & traducirTexto(8, 125868) & bdConexion.idCliente & traducirTexto(8, 89168) & bdConexion.idCliente
            If bdConexion.tienda > -1 Then
                consultaAbono = consultaAbono & traducirTexto(8, 125931) & bdConexion.tienda & traducirTexto(8, 89251) & bdConexion.tienda
            End If
        End If

        rsAbonos = bdConexion.ConsultaBD_DataTableReader(consultaAbono)

        ' Only the first header record is used. If none comes back, the rows get no totals, labels
        ' or payment data from it, and documento stays -1.
        If rsAbonos.Read Then
            ' When both withholding columns are non-zero, the second check runs later, so its
            ' concept and amount win.
            If Not IsDBNull(rsAbonos(traducirTexto(8, 56721))) Then
                If rsAbonos(traducirTexto(8, 56721)) <> 0 Then
                    conceptoIRPF = traducirTexto(8, 99314)
                    importeIRPF = rsAbonos(traducirTexto(8, 56721))
                End If
            End If

            If Not IsDBNull(rsAbonos(traducirTexto(8, 56760))) Then
                If rsAbonos(traducirTexto(8, 56760)) <> 0 Then
                    conceptoIRPF = traducirTexto(8, 99323)
                    importeIRPF = rsAbonos(traducirTexto(8, 56760))
                End If
            End If

            ' With withholding, the header's column 11795 is subtracted from the accumulated line
            ' total. For example, 200 - 30 = 170.
            If operacionConIRPF Then
                subTotalAplicandoDescuento = subTotalAplicandoDescuento - rsAbonos(traducirTexto(8, 11795))
            End If

            ' A positive documento becomes the document id; otherwise column 10250 is used, or -1
            ' when it is null. documento also chooses the Texto50 label near the end.
            documento = IIf(IsDBNull(rsAbonos(traducirTexto(8, 112106))), -1, rsAbonos(traducirTexto(8, 112106)))

            If documento > 0 Then
                idDocumentoAbono = documento
            Else
                idDocumentoAbono = IIf(IsDBNull(rsAbonos(traducirTexto(8, 10250))), -1, rsAbonos(traducirTexto(8, 10250)))
            End If

            'Preparamos los Totales
            For Each item As DatosListados In lista
                item.Texto31 = IIf(operacionConIRPF, traducirTexto(8, 24949), traducirTexto(8, 26716))
                item.Numerico30 = decDIVISA

                If textFormaPagoImprimir = traducirTexto(8, 111245) Then
                    item.Numerico7 = subTotalBaseIRPF
                    item.Numerico8 = subTotalIVA
                    item.Numerico9 = subTotalAplicandoDescuento
                    ' When the header total is negative but column 11795 is positive, that amount
                    ' is negated so its sign follows the total. For example, total -120 with 18
                    ' gives -18.
                    If rsAbonos(traducirTexto(8, 36812)) < 0 And rsAbonos(traducirTexto(8, 11795)) > 0 Then
                        'entonces invertimos el IRPF en el emitido
                        item.Numerico10 = -rsAbonos(traducirTexto(8, 11795))
                    Else
                        item.Numerico10 = rsAbonos(traducirTexto(8, 11795))
                    End If


                    If rsAbonos(traducirTexto(8, 36812)) < 0 Then
                        item.Numerico11 = rsAbonos(traducirTexto(8, 36812))

                        item.Numerico7 = subTotalBaseIRPF
                        item.Numerico8 = subTotalIVA
                        item.Numerico9 = subTotalAplicandoDescuento

                    Else
                        item.Numerico11 = rsAbonos(traducirTexto(8, 36812))
                    End If

                    item.Texto21 = conceptoIRPF
                    item.Numerico20 = importeIRPF
                Else
                    ' Every total and the withholding amount are negated for this payment text,
                    ' but the concept text itself is unchanged.
                    item.Numerico7 = -subTotalBaseIRPF
                    item.Numerico8 = -subTotalIVA
                    item.Numerico9 = -subTotalAplicandoDescuento
                    item.Numerico10 = -rsAbonos(traducirTexto(8, 11795))
                    item.Numerico11 = -rsAbonos(traducirTexto(8, 36812))
                    item.Texto21 = conceptoIRPF
                    item.Numerico20 = -importeIRPF
                End If

                item.Fecha1 = rsAbonos(traducirTexto(8, 45473))

                item.Texto20 = fechaVencimientoImprimir

                ' A value of 0 in column 99357 means no payment method. In that case the rows get
                ' a translated placeholder and empty bank fields.
                If rsAbonos(traducirTexto(8, 99357)) > 0 Then
                    Dim banco As String = ""
                    Dim iban As String = ""
                    Dim mandato As String = ""
                    Dim bic As String = ""
                    Dim texto12 As String = ""
                    Dim texto13 As String = ""
                    Dim texto14 As String = ""
                    Dim texto15 As String = ""
                    Dim texto55 As String = ""

                    '''''''''''''''''''''''''' ACTUALMENTE SOLO MUESTRA LOS DATOS EN EL
                    '''''''''''''''''''''''''' contado asi que no hace falta mirar si y es el id del forma de pago
                    Dim leerDatosFormaPago As Boolean = False

                    ' leerDatosFormaPago is set to False just above, so the Else branch runs. It
                    ' reads the bank fields from the header record and maps DBNull to "". Texto55
                    ' is set only in the first branch.
                    If leerDatosFormaPago Then


                        item.Texto8 = banco
                        item.Texto9 = texto12
                        item.Texto10 = iban
                        item.Texto11 = texto13
                        item.Texto12 = texto15
                        item.Texto13 = texto14
                        item.Texto14 = mandato
                        item.Texto15 = bic
                        item.Texto55 = texto55
                    Else
                        item.Texto8 = IIf(IsDBNull(rsAbonos(traducirTexto(8, 45552))), "", rsAbonos(traducirTexto(8, 45552)))
                        item.Texto9 = IIf(IsDBNull(rsAbonos(traducirTexto(8, 24728))), "", rsAbonos(traducirTexto(8, 24728)))
                        item.Texto10 = IIf(IsDBNull(rsAbonos(traducirTexto(8, 99378))), "", rsAbonos(traducirTexto(8, 99378)))
                        item.Texto11 = IIf(IsDBNull(rsAbonos(traducirTexto(8, 24742))), "", rsAbonos(traducirTexto(8, 24742)))
                        item.Texto12 = IIf(IsDBNull(rsAbonos(traducirTexto(8, 99407))), "", rsAbonos(traducirTexto(8, 99407)))
                        item.Texto13 = IIf(IsDBNull(rsAbonos(traducirTexto(8, 99426))), "", rsAbonos(traducirTexto(8, 99426)))
                        item.Texto14 = IIf(IsDBNull(rsAbonos(traducirTexto(8, 99441))), "", rsAbonos(traducirTexto(8, 99441)))
                        item.Texto15 = IIf(IsDBNull(rsAbonos(traducirTexto(8, 99470))), "", rsAbonos(traducirTexto(8, 99470)))
                    End If
                Else '0 quiere decir que no tiene forma de pago asignada
                    item.Texto8 = traducirTexto(8, 50561)
                    item.Texto9 = ""
                    item.Texto10 = ""
                    item.Texto11 = ""
                    item.Texto12 = ""
                    item.Texto13 = ""
                    item.Texto14 = ""
                    item.Texto15 = ""
                End If

                ' Empty company fields fall back to translated defaults, except the tax id, which
                ' falls back to an empty string.
                item.Texto1 = IIf(empresaNombre.Length = 0, traducirTexto(8, 99734), empresaNombre)
                item.Texto2 = IIf(empresaDireccion.Length = 0, traducirTexto(8, 99775), empresaDireccion)
                item.Texto7 = IIf(empresaCodigoPostal.Length = 0, traducirTexto(8, 105126), empresaCodigoPostal)
                item.Texto3 = IIf(empresaPoblacion.Length = 0, traducirTexto(8, 110428), empresaPoblacion)
                item.Texto6 = IIf(idiomaAEmpresa.Length = 0, traducirTexto(8, 99822), idiomaAEmpresa)
                item.Texto4 = IIf(empresaCIF.Length = 0, "", empresaCIF)
                item.Texto5 = IIf(empresaTelefono.Length = 0, traducirTexto(8, 99857), empresaTelefono)
                item.Texto16 = traducirTexto(8, 125988) & iNumAlbaran
                item.Texto34 = codigoClienteNombreFiscal
                item.Texto35 = nombreArchivo
                ' IIf evaluates both arguments, so Year() runs on the header date even when
                ' mostrarAnyoFecha is False.
                item.Texto17 = IIf(mostrarAnyoFecha, Year(rsAbonos(traducirTexto(8, 45473))), "")
                item.Texto36 = claseTotales
                item.Numerico29 = totalRecargo
                item.Numerico28 = totalIVA
                fechaImpresion = DateTime.Now.ToShortDateString

                ' The rectification title changes only when this column holds exactly -1. Null and
                ' other values keep the initial title.
                If Not IsDBNull(rsAbonos(traducirTexto(8, 99892))) Then
                    If rsAbonos(traducirTexto(8, 99892)) = -1 Then
                        tituloFacturaRectificativa = traducirTexto(8, 99917)
                    End If
                End If

                ' The pay-before message combines today's short date with mensajeAbonarAntes
                ' between translated fragments. It is set only when that text is non-empty.
                If (mensajeAbonarAntes.Length > 0) Then
                    Dim mensaje As String = traducirTexto(8, 51931)
                    mensaje += traducirTexto(8, 52010) & DateTime.Now.ToShortDateString & traducirTexto(8, 52029) & mensajeAbonarAntes & traducirTexto(8, 9746)
                    item.Texto22 = mensaje
                End If

                ' The maximum-date message is added only for positive values of fechaMaxAbonar.
                If fechaMaxAbonar > 0 Then
                    Dim mensaje As String = traducirTexto(8, 52038)
                    mensaje += traducirTexto(8, 52091) & fechaMaxAbonar
                    item.Texto23 = mensaje
                End If

            Next
        End If
        rsAbonos.Close()

        Dim subListado As List(Of DatosListados) = New List(Of DatosListados)
        ' The sub-report query depends on the withholding mode. Both variants get the same client
        ' and store filters and the same trailing clause.
        If Not operacionConIRPF Then
            consultaAbono = traducirTexto(8, 126019) & NumeroAbonoImprimir
        Else
            consultaAbono = traducirTexto(8, 126351) & NumeroAbonoImprimir
        End If


        If bdConexion.idCliente > -1 Then
            consultaAbono = consultaAbono & traducirTexto(8, 124096) & bdConexion.idCliente
            If bdConexion.tienda > -1 Then
                consultaAbono = consultaAbono & traducirTexto(8, 124157) & bdConexion.tienda
            End If
        End If

        consultaAbono = consultaAbono & traducirTexto(8, 100708)

        rsTmp = bdConexion.ConsultaBD_DataTableReader(consultaAbono)

        Do While rsTmp.Read

            Dim item As DatosListados = New DatosListados

            ' With withholding, the base is taken out of the gross amount: base = gross / (1 +
            ' rate/100) and tax = base × rate/100. For example, gross 121 at 21 gives base 100 and
            ' tax 21. Both are rounded to decDIVISA places, away from zero.
            If textFormaPagoImprimir = traducirTexto(8, 111245) Then
                If operacionConIRPF Then
                    item.Numerico4 = rsTmp.Item(traducirTexto(8, 100787))
                    item.Numerico2 = rsTmp.Item(traducirTexto(8, 11969))
                    Dim preciocBI As Double = rsTmp.Item(traducirTexto(8, 100787)) / (1 + (item.Numerico2 / 100))
                    Dim ivo As Double = preciocBI * (item.Numerico2 / 100)
                    item.Numerico3 = Round(ivo, decDIVISA, MidpointRounding.AwayFromZero)
                    item.Numerico1 = Round(preciocBI, decDIVISA, MidpointRounding.AwayFromZero)


                Else

                    ' Without withholding, base and tax come straight from the columns, and gross
                    ' is their sum. A negative base with a positive tax flips the tax. For
                    ' example, base -100 and tax 21 give tax -21 and gross -121.
                    item.Numerico4 = rsTmp.Item(traducirTexto(8, 100755)) + rsTmp.Item(traducirTexto(8, 100770))
                    item.Numerico2 = rsTmp.Item(traducirTexto(8, 11969))
                    Dim preciocBI As Double = rsTmp.Item(traducirTexto(8, 100755))
                    Dim ivo As Double = rsTmp.Item(traducirTexto(8, 100770))
                    If rsTmp.Item(traducirTexto(8, 100755)) < 0 And rsTmp.Item(traducirTexto(8, 100770)) > 0 Then
                        ivo = -rsTmp.Item(traducirTexto(8, 100770))
                        item.Numerico4 = rsTmp.Item(traducirTexto(8, 100755)) - rsTmp.Item(traducirTexto(8, 100770))
                    End If
                    item.Numerico3 = Round(ivo, decDIVISA, MidpointRounding.AwayFromZero)
                    item.Numerico1 = Round(preciocBI, decDIVISA, MidpointRounding.AwayFromZero)
                End If
            Else
                ' Non-matching payment text uses the same gross-to-base derivation as the
                ' withholding case, with gross, tax and base all negated.
                item.Numerico4 = -rsTmp.Item(traducirTexto(8, 100787))
                item.Numerico2 = rsTmp.Item(traducirTexto(8, 11969))
                Dim preciocBI As Double = rsTmp.Item(traducirTexto(8, 100787)) / (1 + (item.Numerico2 / 100))
                Dim ivo As Double = preciocBI * (item.Numerico2 / 100)
                item.Numerico3 = -Round(ivo, decDIVISA, MidpointRounding.AwayFromZero)
                item.Numerico1 = -Round(preciocBI, decDIVISA, MidpointRounding.AwayFromZero)
            End If


            item.Numerico30 = decDIVISA
            subListado.Add(item)
        Loop
        rsTmp.Close()

        agregarProductosLote()


        'Generacmos el QR de la Factura
        Dim foot As String = generarHuella(iNumAlbaran)
        Dim qr As String = generarHuella(iNumAlbaran)

        ' The footer text is copied to the rows only when generarHuella returns something
        ' non-empty.
        If foot.Length > 0 Then

            For Each item As DatosListados In lista
                item.Texto32 = foot
            Next
        End If

        Dim posicionQR As Single = 30
        Dim qrdata As String = qr

        ' No QR is produced for an empty string. The encoder uses byte mode, scale 3, and black on
        ' white.
        If qrdata.Length > 0 Then
            Dim BackgroundColor As Integer = Color.FromArgb(255, 255, 255, 255).ToArgb()
            Dim ForegroundColor As Integer = Color.FromArgb(255, 0, 0, 0).ToArgb()

            Dim encoder As QRCodeEncoder = New QRCodeEncoder
            encoder.QRCodeEncodeMode = QRCodeEncoder.ENCODE_MODE.[BYTE]
            encoder.QRCodeScale = 3
            encoder.QRCodeVersion = 0
            encoder.QRCodeBackgroundColor = Color.FromArgb(BackgroundColor)
            encoder.QRCodeForegroundColor = Color.FromArgb(ForegroundColor)
            ' Any failure while encoding or saving is swallowed. Texto33 then stays unset, and the
            ' rows carry no QR path.
            Try
                Dim imagenQR As Image = encoder.Encode(qrdata, System.Text.Encoding.UTF8)
                posicionQR = imagenQR.Height
                ' The image is written to one fixed path under the startup folder and overwritten
                ' on each call. Every row points to that same file.
                imagenQR.Save(Application.StartupPath & traducirTexto(8, 126683), System.Drawing.Imaging.ImageFormat.Png)
                imagenQR.Dispose()
                For Each item As DatosListados In lista
                    item.Texto33 = Application.StartupPath & traducirTexto(8, 126683)
                Next
            Catch ex As Exception
            End Try

        End If


        ' These labels are translated through bdConexion rather than the fixed 8 used above.
        For Each item As DatosListados In lista
            item.Texto48 = traducirTexto(bdConexion, 109365)

            item.Texto51 = traducirTexto(bdConexion, 109378)
            item.Texto29 = traducirTexto(bdConexion, 11134)
            item.Texto31 = traducirTexto(bdConexion, 109401)
            item.Texto52 = traducirTexto(bdConexion, 109416)

            item.Texto53 = traducirTexto(bdConexion, 11198)
            item.Texto45 = traducirTexto(bdConexion, 46929)
            item.Texto44 = traducirTexto(bdConexion, 109427)
            item.Texto47 = traducirTexto(bdConexion, 102461)
            item.Texto46 = traducirTexto(bdConexion, 109450)
            item.Texto37 = traducirTexto(bdConexion, 31509)
            item.Texto38 = traducirTexto(bdConexion, 31304)
            item.Texto39 = traducirTexto(bdConexion, 102442)
            item.Texto40 = traducirTexto(bdConexion, 109477)
            item.Texto43 = traducirTexto(bdConexion, 109484)
            item.Texto41 = traducirTexto(bdConexion, 31185)
            item.Texto42 = traducirTexto(bdConexion, 106726)

            ' The same documento value that chose idDocumentoAbono also picks which label text the
            ' rows show.
            If documento > 0 Then
                item.Texto50 = traducirTexto(bdConexion, 112246) 'Albaran
            Else
                item.Texto50 = traducirTexto(bdConexion, 112265) 'Recibo/Factura
            End If

        Next



        listaResultado = lista
        listaSubInforme = subListado

        ' TieneIRPF is only ever set to True here. A zero amount leaves any earlier True in place.
        If importeIRPF <> 0 Then
            TieneIRPF = True
        End If

    End Sub


End Class
