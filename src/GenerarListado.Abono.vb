' Builds the report rows for the abono numbered NumeroAbonoImprimir in one method,
' CrearListadoAbono, which runs three queries in a fixed order and leaves the results in
' listaResultado and listaSubInforme. The first query gives one detail row per line and
' accumulates the discount, tax and base totals. The second reads a single header row and copies
' those totals, customer, company and logo data into every detail row. The third builds the
' summary rows per rate. Query text and column names all come from pers360.traduccionTexto, and
' the text Empresa plus the flag esEmpresa decide whether amounts keep or flip their sign.
Imports System.IO
Imports ConexionBD.ConexionBD
Imports ThoughtWorks.QRCode.Codec
Imports System.Drawing

Partial Public Class GenerarListado
    ''' <summary>
    ''' Reads class state set beforehand (NumeroAbonoImprimir, esAbonoTicket, TicketbaiActivado, the
    ''' company fields, gestorBD filters) and writes listaResultado, listaSubInforme, esEmpresa and
    ''' possibly TieneIRPF. The steps must run in this order, because the header loop needs the
    ''' totals from the line loop and the sub rows need DatoGlobal and fechahoy from the header
    ''' loop.
    ''' </summary>
    Public Sub CrearListadoAbono()
        Dim hayPromociones As Boolean = False
        Dim listaDatos As New List(Of DatosListados)
        Dim tipoCliente As String = ""
        Dim porcentajeRecargoEquivalencia As Double = 0
        Dim TotalBase As Double = 0
        Dim DescuentoAbonado As Double = 0
        Dim INFIVA As Double = 0
        Dim fechaSistema As DateTime = Date.Now
        Dim DatoGlobal As String = pers360.traduccionTexto(111201)
        Dim fechahoy As String = ""
        Dim numDecimales As String = pers360.traduccionTexto(94408)
        ' The comparison is case-insensitive on the Decimales side only, because it is upper-cased
        ' before matching; the chosen text ends up in Texto36 of every detail row.
        If UCase(Decimales) = pers360.traduccionTexto(56656) Then
            numDecimales = pers360.traduccionTexto(56671)
        End If


        ' -1 is the "no value" marker for both fields; a database null also maps to -1 further
        ' down, so only positive values count as present.
        Dim ImporteIrpf As Long = -1
        Dim ImporteIRPFRectificativa As Long = -1

        Dim Texto7Pie As String = pers360.traduccionTexto(45922)
        Dim TablaImprimir As String = pers360.traduccionTexto(44122)
        Dim TablaLotesImprimir As String = pers360.traduccionTexto(45949)

        ' Switching esAbonoTicket changes both table texts together, so the line query and the
        ' header query always read from the same family of tables.
        If esAbonoTicket Then
            Texto7Pie = pers360.traduccionTexto(48781)
            TablaImprimir = pers360.traduccionTexto(48480)
        End If

        ' Empresa decides the sign handling of every amount below (kept as stored, or negated for
        ' the devolution case), while esEmpresa decides whether the amount from column 11795 is
        ' folded into the line totals.
        Dim Empresa As String = FuncionEmpresa(TablaImprimir, NumeroAbonoImprimir)
        esEmpresa = FuncionEsEmpresa(TablaImprimir, NumeroAbonoImprimir)

        Dim Consulta As String = pers360.traduccionTexto(44619) & Texto7Pie & pers360.traduccionTexto(94417) & Texto7Pie & pers360.traduccionTexto(94456) & Texto7Pie & pers360.traduccionTexto(94499) _
               & Texto7Pie & pers360.traduccionTexto(94536) & Texto7Pie & pers360.traduccionTexto(94585) & Texto7Pie & pers360.traduccionTexto(94624) & Texto7Pie & pers360.traduccionTexto(94669) _
               & Texto7Pie & pers360.traduccionTexto(111216) & Texto7Pie & pers360.traduccionTexto(89128) & Texto7Pie & pers360.traduccionTexto(107384) & NumeroAbonoImprimir
        ' Each filter is appended only when its id is above -1, and the tienda filter also
        ' requires idCliente to be set, so -1 means no restriction. The same pattern repeats for
        ' the other two queries.
        If gestorBD.idCliente > -1 Then Consulta = Consulta & pers360.traduccionTexto(89221) & Texto7Pie & pers360.traduccionTexto(89143) & gestorBD.idCliente
        If gestorBD.idCliente > -1 Then
            If gestorBD.tienda > -1 Then
                Consulta = Consulta & pers360.traduccionTexto(89221) & Texto7Pie & pers360.traduccionTexto(89232) & gestorBD.tienda
            End If
        End If
        Dim Leer As DataTableReader = gestorBD.ConsultaBD_DataTableReader(Consulta)

        ' Every row read here becomes one DatosListados in listaDatos, in reader order; the three
        ' running totals are summed over all rows, so an empty result leaves them at 0.
        While Leer.Read
            Dim dtoLinea As Double

            Dim fila As New DatosListados
            fila.Numerico1 = NumeroAbonoImprimir
            fila.Texto18 = IIf(IsDBNull(Leer.Item(pers360.traduccionTexto(95244))), "", Leer.Item(pers360.traduccionTexto(95244)))
            fila.Texto19 = Leer.Item(pers360.traduccionTexto(36770))
            ' Once one line contains the promotion text the flag stays True; it is only read after
            ' the loop, when choosing the logo for idCliente 1.
            If Not hayPromociones Then
                If Leer.Item(pers360.traduccionTexto(36770)).ToString.Contains(pers360.traduccionTexto(97633)) Then
                    hayPromociones = True
                End If
            End If

            If Empresa = pers360.traduccionTexto(111245) Then
                fila.Numerico2 = Leer.Item(pers360.traduccionTexto(10207))
                fila.Numerico3 = Leer.Item(pers360.traduccionTexto(97640))
                fila.Numerico4 = Leer.Item(pers360.traduccionTexto(10937))
                fila.Numerico5 = Leer.Item(pers360.traduccionTexto(97669))
                fila.Numerico6 = Leer.Item(pers360.traduccionTexto(10237))

                If Not esEmpresa Then

                    ' Moves the extra amount away from zero whatever the sign of the line total:
                    ' with 10237 = -20 and 11795 = 3 the result is -23, with 20 and 3 it is 23.
                    If Leer.Item(pers360.traduccionTexto(10237)) < 0 Then
                        fila.Numerico6 = Leer.Item(pers360.traduccionTexto(10237)) - Math.Abs(Leer.Item(pers360.traduccionTexto(11795)))
                    Else
                        fila.Numerico6 = Leer.Item(pers360.traduccionTexto(10237)) + Leer.Item(pers360.traduccionTexto(11795))
                    End If

                End If

            Else
                ' Devolution branch: the amount columns are negated, while 10207 and 97669 are
                ' copied unchanged.
                fila.Numerico2 = Leer.Item(pers360.traduccionTexto(10207))
                fila.Numerico3 = -Leer.Item(pers360.traduccionTexto(97640))
                fila.Numerico4 = -Leer.Item(pers360.traduccionTexto(10937))
                fila.Numerico5 = Leer.Item(pers360.traduccionTexto(97669))
                fila.Numerico6 = -Leer.Item(pers360.traduccionTexto(10237))
                If Not esEmpresa Then fila.Numerico6 = -(Leer.Item(pers360.traduccionTexto(10237)) + Leer.Item(pers360.traduccionTexto(11795)))
            End If

            ' The base total adds the raw column value in both branches; its sign is only flipped
            ' later, when it is copied into the rows of the devolution case.
            TotalBase = TotalBase + Leer.Item(pers360.traduccionTexto(10237))

            If esEmpresa Then
                ' The discount uses the magnitude of column 97640, so with 10207 = 3 and 97640 =
                ' -2 the line adds 6.
                dtoLinea = Leer.Item(pers360.traduccionTexto(10207)) * Math.Abs(Leer.Item(pers360.traduccionTexto(97640)))
                DescuentoAbonado = DescuentoAbonado + dtoLinea
            Else
                ' Same away-from-zero rule as for Numerico6, but using column 10937: with 10237 =
                ' -20 and 10937 = -4 it adds -24.
                If Leer.Item(pers360.traduccionTexto(10237)) < 0 Then
                    DescuentoAbonado = DescuentoAbonado + (Leer.Item(pers360.traduccionTexto(10237)) - Math.Abs(Leer.Item(pers360.traduccionTexto(10937))))
                Else
                    DescuentoAbonado = DescuentoAbonado + (Leer.Item(pers360.traduccionTexto(10237)) + Leer.Item(pers360.traduccionTexto(10937)))
                End If

            End If

            INFIVA = INFIVA + Leer.Item(pers360.traduccionTexto(10937))

            listaDatos.Add(fila)
        End While
        Leer.Close()


        ' Default logo path; it is replaced by the configured logo only when that file exists, and
        ' both are overridden for idCliente 1.
        Dim Imagen As String = Application.StartupPath & pers360.traduccionTexto(102531)

        If Not IsDBNull(DatoGlobalLogotipo) OrElse DatoGlobalLogotipo.Length > 0 Then
            If File.Exists(Application.StartupPath & pers360.traduccionTexto(34055) & DatoGlobalLogotipo) Then
                Imagen = Application.StartupPath & pers360.traduccionTexto(34055) & DatoGlobalLogotipo
            End If
        End If

        ' Depends on hayPromociones, which is only known after the line loop has finished, so this
        ' choice cannot move above it.
        If gestorBD.idCliente = 1 Then
            If hayPromociones Then
                Imagen = Application.StartupPath & pers360.traduccionTexto(107444)
            Else
                Imagen = Application.StartupPath & pers360.traduccionTexto(107584)
            End If
        End If

        Consulta = pers360.traduccionTexto(44619) & TablaImprimir & pers360.traduccionTexto(44634) & TablaImprimir & pers360.traduccionTexto(44667) & TablaImprimir & pers360.traduccionTexto(111250) & TablaImprimir & pers360.traduccionTexto(111293) & TablaImprimir & pers360.traduccionTexto(98010) & TablaImprimir & pers360.traduccionTexto(98049) & TablaImprimir & pers360.traduccionTexto(98078) & TablaImprimir & pers360.traduccionTexto(98139) & TablaImprimir & pers360.traduccionTexto(98190) & TablaImprimir _
                   & pers360.traduccionTexto(94669) & TablaImprimir & pers360.traduccionTexto(111328) & TablaImprimir & pers360.traduccionTexto(111399) & TablaImprimir & pers360.traduccionTexto(99214) & TablaImprimir & pers360.traduccionTexto(112039) & TablaImprimir & pers360.traduccionTexto(95695) & NumeroAbonoImprimir
        If gestorBD.idCliente > -1 Then
            Consulta = Consulta & pers360.traduccionTexto(89221) & TablaImprimir & pers360.traduccionTexto(89143) & gestorBD.idCliente & pers360.traduccionTexto(89168) & gestorBD.idCliente
        End If
        If gestorBD.idCliente > -1 Then
            If gestorBD.tienda > -1 Then
                Consulta = Consulta & pers360.traduccionTexto(89221) & TablaImprimir & pers360.traduccionTexto(89232) & gestorBD.tienda & pers360.traduccionTexto(89251) & gestorBD.tienda
            End If
        End If
        Leer = gestorBD.ConsultaBD_DataTableReader(Consulta)

        ' Only the first header row is used. With no row, the detail rows get none of the header
        ' fields, and fechahoy and DatoGlobal keep their initial values for the sub rows.
        If Leer.Read Then
            If Not IsDBNull(Leer.Item(pers360.traduccionTexto(56721))) Then
                If Leer.Item(pers360.traduccionTexto(56721)) <> 0 Then
                    tipoCliente = pers360.traduccionTexto(99314)
                    porcentajeRecargoEquivalencia = Leer.Item(pers360.traduccionTexto(56721))


                End If
            End If
            ' When both columns are non-zero this later check wins, so tipoCliente and
            ' porcentajeRecargoEquivalencia come from column 56760.
            If Not IsDBNull(Leer.Item(pers360.traduccionTexto(56760))) Then
                If Leer.Item(pers360.traduccionTexto(56760)) <> 0 Then
                    tipoCliente = pers360.traduccionTexto(99323)
                    porcentajeRecargoEquivalencia = Leer.Item(pers360.traduccionTexto(56760))
                End If
            End If
            ' Only for esEmpresa is the header amount of column 11795 subtracted from the summed
            ' base; with lines totalling 100 and 11795 = 10, Numerico9 becomes 90.
            If esEmpresa Then
                TotalBase = TotalBase - Leer.Item(pers360.traduccionTexto(11795))
            End If

            ' A null becomes -1; a positive value takes priority over column 10250, which is then
            ' used only as the fallback. The choice also selects the texts for Texto16 and
            ' Texto50.
            ImporteIRPFRectificativa = IIf(IsDBNull(Leer.Item(pers360.traduccionTexto(112106))), -1, Leer.Item(pers360.traduccionTexto(112106)))

            If ImporteIRPFRectificativa > 0 Then
                ImporteIrpf = ImporteIRPFRectificativa
            Else
                ImporteIrpf = IIf(IsDBNull(Leer.Item(pers360.traduccionTexto(10250))), -1, Leer.Item(pers360.traduccionTexto(10250)))
            End If

            ' The same header values are stamped on every detail row, so the report can print
            ' totals and addresses from any row.
            For Each p As DatosListados In listaDatos
                p.Texto31 = IIf(esEmpresa, pers360.traduccionTexto(24949), pers360.traduccionTexto(26716))
                p.Numerico30 = NumeroDecimales

                If Empresa = pers360.traduccionTexto(111245) Then
                    p.Numerico7 = DescuentoAbonado
                    p.Numerico8 = INFIVA
                    p.Numerico9 = TotalBase

                    ' Forces the extra amount negative when the header total is negative and the
                    ' amount is positive: 36812 = -50 and 11795 = 5 give -5.
                    If Leer.Item(pers360.traduccionTexto(36812)) < 0 And Leer.Item(pers360.traduccionTexto(11795)) > 0 Then
                        p.Numerico10 = -Leer.Item(pers360.traduccionTexto(11795))
                    Else
                        p.Numerico10 = Leer.Item(pers360.traduccionTexto(11795))
                    End If

                    If Leer.Item(pers360.traduccionTexto(36812)) < 0 Then
                        p.Numerico11 = Leer.Item(pers360.traduccionTexto(36812))
                        p.Numerico7 = DescuentoAbonado
                        p.Numerico8 = INFIVA
                        p.Numerico9 = TotalBase
                    Else
                        p.Numerico11 = Leer.Item(pers360.traduccionTexto(36812))
                    End If
                    p.Texto21 = tipoCliente
                    p.Numerico20 = porcentajeRecargoEquivalencia

                Else 'Es una rectificativa de devolucion
                    ' All totals are negated here, and so is the percentage shown in the row,
                    ' while the porcentajeRecargoEquivalencia variable keeps its sign for the
                    ' check at the end.
                    p.Numerico7 = -DescuentoAbonado
                    p.Numerico8 = -INFIVA
                    p.Numerico9 = -TotalBase
                    p.Numerico10 = -Leer.Item(pers360.traduccionTexto(11795))
                    p.Numerico11 = -Leer.Item(pers360.traduccionTexto(36812))
                    p.Texto21 = tipoCliente
                    p.Numerico20 = -porcentajeRecargoEquivalencia
                End If
                'campos especificos del abono
                p.Fecha1 = Leer.Item(pers360.traduccionTexto(45473))
                p.Texto20 = FechaTicket
                ' When column 99357 is positive the eight address fields come from the header,
                ' with nulls turned into empty strings; otherwise Texto8 gets a fixed text and the
                ' rest stay blank.
                If Leer.Item(pers360.traduccionTexto(99357)) > 0 Then
                    p.Texto8 = IIf(IsDBNull(Leer.Item(pers360.traduccionTexto(45552))), "", Leer.Item(pers360.traduccionTexto(45552)))
                    p.Texto9 = IIf(IsDBNull(Leer.Item(pers360.traduccionTexto(24728))), "", Leer.Item(pers360.traduccionTexto(24728)))
                    p.Texto10 = IIf(IsDBNull(Leer.Item(pers360.traduccionTexto(99378))), "", Leer.Item(pers360.traduccionTexto(99378)))
                    p.Texto11 = IIf(IsDBNull(Leer.Item(pers360.traduccionTexto(24742))), "", Leer.Item(pers360.traduccionTexto(24742)))
                    p.Texto12 = IIf(IsDBNull(Leer.Item(pers360.traduccionTexto(99407))), "", Leer.Item(pers360.traduccionTexto(99407)))
                    p.Texto13 = IIf(IsDBNull(Leer.Item(pers360.traduccionTexto(99426))), "", Leer.Item(pers360.traduccionTexto(99426)))
                    p.Texto14 = IIf(IsDBNull(Leer.Item(pers360.traduccionTexto(99441))), "", Leer.Item(pers360.traduccionTexto(99441)))
                    p.Texto15 = IIf(IsDBNull(Leer.Item(pers360.traduccionTexto(99470))), "", Leer.Item(pers360.traduccionTexto(99470)))
                Else
                    p.Texto8 = pers360.traduccionTexto(50561)
                    p.Texto9 = ""
                    p.Texto10 = ""
                    p.Texto11 = ""
                    p.Texto12 = ""
                    p.Texto13 = ""
                    p.Texto14 = ""
                    p.Texto15 = ""
                End If
                ' Each empty company field falls back to a fixed text, except the telephone, which
                ' stays empty.
                p.Texto1 = IIf(razonsocial.Length = 0, pers360.traduccionTexto(99734), razonsocial)
                p.Texto2 = IIf(EmpresaDomicilio.Length = 0, pers360.traduccionTexto(99775), EmpresaDomicilio)
                p.Texto7 = IIf(EmpresaNif.Length = 0, pers360.traduccionTexto(105126), EmpresaNif)
                p.Texto3 = IIf(EmpresaMunicipio.Length = 0, pers360.traduccionTexto(110428), EmpresaMunicipio)
                p.Texto6 = IIf(EmpresaLocalidad.Length = 0, pers360.traduccionTexto(99822), EmpresaLocalidad)
                p.Texto4 = IIf(EmpresaTelefono.Length = 0, "", EmpresaTelefono)
                p.Texto5 = IIf(EmpresaProvincia.Length = 0, pers360.traduccionTexto(99857), EmpresaProvincia)
                ' Texto16 joins a label with ImporteIrpf, which can be -1 when neither column had
                ' a value.
                If ImporteIRPFRectificativa > 0 Then
                    p.Texto16 = pers360.traduccionTexto(112121) & ImporteIrpf
                Else
                    p.Texto16 = pers360.traduccionTexto(112156) & ImporteIrpf
                End If

                p.Texto34 = Titulo1
                p.Texto35 = Imagen
                ' The year is taken from the same date column that filled Fecha1.
                p.Texto17 = IIf(MostarAnioFecha, Year(Leer.Item(pers360.traduccionTexto(45473))), "")
                p.Texto36 = numDecimales
                p.Numerico29 = DosDecimales
                p.Numerico28 = CuatroDecimales
                ' Set inside the loop, so it stays empty when the header query returned nothing;
                ' it is read only by the sub rows.
                fechahoy = Date.Now.ToShortDateString

                ' DatoGlobal changes only when the column is exactly -1; it then feeds Texto23 of
                ' every sub row.
                If Not IsDBNull(Leer.Item(pers360.traduccionTexto(99892))) Then
                    If Leer.Item(pers360.traduccionTexto(99892)) = -1 Then
                        DatoGlobal = pers360.traduccionTexto(99917)
                    End If
                End If

            Next

        End If

        Dim listaSubDatos As New List(Of DatosListados)

        ' The summary query text depends on esEmpresa, so each branch of the loop below reads the
        ' columns that its query returns.
        If Not esEmpresa Then
            Consulta = pers360.traduccionTexto(100129) & Texto7Pie & pers360.traduccionTexto(108800) & NumeroAbonoImprimir
        Else
            Consulta = pers360.traduccionTexto(100440) & Texto7Pie & pers360.traduccionTexto(108800) & NumeroAbonoImprimir
        End If
        If gestorBD.idCliente > -1 Then
            Consulta = Consulta & pers360.traduccionTexto(89221) & Texto7Pie & pers360.traduccionTexto(89143) & gestorBD.idCliente
        End If
        If gestorBD.idCliente > -1 Then
            If gestorBD.tienda > -1 Then
                Consulta = Consulta & pers360.traduccionTexto(89221) & Texto7Pie & pers360.traduccionTexto(89232) & gestorBD.tienda
            End If
        End If

        ' The trailing text is appended after the filters, so any clause it adds comes after the
        ' WHERE conditions.
        Consulta = Consulta & pers360.traduccionTexto(100708)
        Leer = gestorBD.ConsultaBD_DataTableReader(Consulta)
        While Leer.Read
            Dim fila1 As New DatosListados

            If Empresa = pers360.traduccionTexto(111245) Then

                If esEmpresa Then
                    fila1.Numerico4 = Leer.Item(pers360.traduccionTexto(100787))
                    fila1.Numerico2 = Leer.Item(pers360.traduccionTexto(11969))

                    ' Splits a tax-inclusive amount by its rate: 121 at rate 21 gives base 121 /
                    ' 1.21 = 100 and tax 21, each rounded to NumeroDecimales with midpoint away
                    ' from zero.
                    Dim auxbase As Double = Leer.Item(pers360.traduccionTexto(100787)) / (1 + (fila1.Numerico2 / 100))
                    Dim auxiva As Double = auxbase * (fila1.Numerico2 / 100)

                    fila1.Numerico3 = Math.Round(auxiva, NumeroDecimales, MidpointRounding.AwayFromZero)
                    fila1.Numerico1 = Math.Round(auxbase, NumeroDecimales, MidpointRounding.AwayFromZero)
                Else
                    ' Non-esEmpresa rows carry base and tax separately, so the total is their sum
                    ' and no split by rate is needed.
                    fila1.Numerico4 = Leer.Item(pers360.traduccionTexto(100755)) + Leer.Item(pers360.traduccionTexto(100770))
                    fila1.Numerico2 = Leer.Item(pers360.traduccionTexto(11969))
                    Dim baseimponible As Double = Leer.Item(pers360.traduccionTexto(100755))
                    Dim descuento2 As Double = Leer.Item(pers360.traduccionTexto(100770))

                    ' A negative base with a positive second amount makes that amount negative
                    ' too: base -50 and 10 give Numerico3 -10 and Numerico4 -60.
                    If Leer.Item(pers360.traduccionTexto(100755)) < 0 And Leer.Item(pers360.traduccionTexto(100770)) > 0 Then
                        descuento2 = -Leer.Item(pers360.traduccionTexto(100770))
                        fila1.Numerico4 = Leer.Item(pers360.traduccionTexto(100755)) - Leer.Item(pers360.traduccionTexto(100770))
                    End If

                    fila1.Numerico3 = Math.Round(descuento2, NumeroDecimales, MidpointRounding.AwayFromZero)
                    fila1.Numerico1 = Math.Round(baseimponible, NumeroDecimales, MidpointRounding.AwayFromZero)
                End If

            Else
                ' Same split as above, then everything is negated: 121 at rate 21 becomes base
                ' -100, tax -21 and total -121.
                fila1.Numerico4 = -Leer.Item(pers360.traduccionTexto(100787))
                fila1.Numerico2 = Leer.Item(pers360.traduccionTexto(11969))
                Dim auxbasedev As Double = Leer.Item(pers360.traduccionTexto(100787)) / (1 + (fila1.Numerico2 / 100))
                Dim auxivadev As Double = auxbasedev * (fila1.Numerico2 / 100)

                fila1.Numerico3 = -Math.Round(auxivadev, NumeroDecimales, MidpointRounding.AwayFromZero)
                fila1.Numerico1 = -Math.Round(auxbasedev, NumeroDecimales, MidpointRounding.AwayFromZero)

            End If
            fila1.Numerico30 = NumeroDecimales

            listaSubDatos.Add(fila1)
        End While
        ' The connection is closed before the QR query and the label translations below, which
        ' call gestorBD again.
        cerrarConexion()
        ' Only the sub rows get DatoGlobal and the date; the detail rows never receive them.
        For Each p As DatosListados In listaSubDatos
            p.Texto23 = DatoGlobal
            p.Texto24 = fechahoy
            p.Texto34 = Titulo1
        Next

        If TicketbaiActivado Then
            Dim textoQR As String = ""
            Dim textoQR2 As String = ""
            If TicketbaiActivado Then
                Dim Leer3 As DataTableReader
                ' The lookup is keyed on ImporteIrpf, so a value of -1 is passed into the query
                ' text as is.
                Leer3 = gestorBD.ConsultaBD_DataTableReader(pers360.traduccionTexto(110633) & ImporteIrpf & pers360.traduccionTexto(112191))
                If Leer3.Read Then

                    textoQR = IIf(IsDBNull(Leer3.Item(pers360.traduccionTexto(47898))), "", Leer3.Item(pers360.traduccionTexto(47898)))
                    textoQR2 = IIf(IsDBNull(Leer3.Item(pers360.traduccionTexto(47911))), "", Leer3.Item(pers360.traduccionTexto(47911)))
                End If
                Leer3.Close()

                'TEXTO QR
                If textoQR.Length > 0 Then
                    For Each p As DatosListados In listaDatos
                        p.Texto32 = textoQR
                    Next
                End If
                'imagen
                Dim CentroQRY As Single = 30
                Const Resolucion As Integer = 3
                If textoQR2.Length > 0 Then
                    ' The colours are round-tripped through ARGB integers to give opaque white for
                    ' the background and opaque black for the modules.
                    Dim colorBlanco As Integer = Color.FromArgb(255, 255, 255, 255).ToArgb()
                    Dim colorNegro As Integer = Color.FromArgb(255, 0, 0, 0).ToArgb()
                    Dim qr As New QRCodeEncoder
                    qr.QRCodeEncodeMode = QRCodeEncoder.ENCODE_MODE.BYTE
                    ' Each QR module is drawn 3 pixels wide, so the image size grows with the
                    ' amount of text encoded.
                    qr.QRCodeScale = Resolucion
                    qr.QRCodeVersion = 0
                    qr.QRCodeBackgroundColor = Color.FromArgb(colorBlanco)
                    qr.QRCodeForegroundColor = Color.FromArgb(colorNegro)

                    Try
                        ' The text is encoded as UTF-8 bytes in byte mode, so any characters
                        ' survive the encoding.
                        Dim img As Image = qr.Encode(textoQR2, System.Text.Encoding.UTF8)
                        CentroQRY = img.Height

                        ' The image is always written to the same file under the startup folder,
                        ' so each run replaces the previous one; every detail row stores only that
                        ' path.
                        img.Save(Application.StartupPath & pers360.traduccionTexto(109332), System.Drawing.Imaging.ImageFormat.Png)
                        img.Dispose()
                        For Each p As DatosListados In listaDatos
                            p.Texto33 = Application.StartupPath & pers360.traduccionTexto(109332)
                        Next


                    Catch ex As Exception

                    End Try
                End If


            End If


        End If

        ' Label texts are resolved through traducirTexto with gestorBD after all queries, and the
        ' same label set is written to every detail row.
        For Each p As DatosListados In listaDatos

            p.Texto48 = traducirTexto(gestorBD, pers360.traduccionTexto(109365))
            p.Texto51 = traducirTexto(gestorBD, pers360.traduccionTexto(109378))
            p.Texto29 = traducirTexto(gestorBD, pers360.traduccionTexto(11134))
            p.Texto31 = traducirTexto(gestorBD, pers360.traduccionTexto(109401))
            p.Texto52 = traducirTexto(gestorBD, pers360.traduccionTexto(109416))
            p.Texto53 = traducirTexto(gestorBD, pers360.traduccionTexto(11198))
            p.Texto45 = traducirTexto(gestorBD, pers360.traduccionTexto(46929))
            p.Texto44 = traducirTexto(gestorBD, pers360.traduccionTexto(109427))
            p.Texto47 = traducirTexto(gestorBD, pers360.traduccionTexto(102461))
            p.Texto46 = traducirTexto(gestorBD, pers360.traduccionTexto(109450))
            p.Texto37 = traducirTexto(gestorBD, pers360.traduccionTexto(31509))
            p.Texto38 = traducirTexto(gestorBD, pers360.traduccionTexto(31304))
            p.Texto39 = traducirTexto(gestorBD, pers360.traduccionTexto(102442))
            p.Texto40 = traducirTexto(gestorBD, pers360.traduccionTexto(109477))
            p.Texto43 = traducirTexto(gestorBD, pers360.traduccionTexto(109484))
            p.Texto41 = traducirTexto(gestorBD, pers360.traduccionTexto(31185))
            p.Texto42 = traducirTexto(gestorBD, pers360.traduccionTexto(106726))

            ' Uses the same condition as Texto16, so the label and the amount always describe the
            ' same source column.
            If ImporteIRPFRectificativa > 0 Then
                p.Texto50 = traducirTexto(gestorBD, pers360.traduccionTexto(112246))
            Else
                p.Texto50 = traducirTexto(gestorBD, pers360.traduccionTexto(112265))
            End If
        Next

        ' The lists are handed over by reference; the caller reads the report data from these two
        ' fields.
        listaResultado = listaDatos
        listaSubInforme = listaSubDatos

        ' TieneIRPF is only ever set to True here, never reset, so a True left by an earlier call
        ' stays True.
        If porcentajeRecargoEquivalencia <> 0 Then
            TieneIRPF = True

        End If

    End Sub
End Class
