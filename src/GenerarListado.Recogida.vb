' Builds the rows for a reception note report for the sale in NumeroVentaImprimir, and publishes
' them to listaResultado and listaSubInforme. A line query adds one DatosListados row per line and
' keeps running bases. A header query then adds a summary row and stamps totals, tax, vehicle,
' payment and numbering fields on every row. A third query fills the sub-report list, and outside
' budgets the payment queries add entries to listaObservaciones. Every query is narrowed by
' idCliente and tienda when they are above -1. Finally all rows get the reception clause and the
' translated labels.
Imports System.IO
Imports ConexionBD.BD
Imports Utilidades
Imports Redimensionar

Partial Public Class GenerarListado
    ''' <summary>
    ''' Reads class state set by the caller: NumeroVentaImprimir, esPresupuesto, DatosConexion,
    ''' CodigoFiltro, aDecimales and the vehicle fields filled by CargarDatosVehiculo. As side
    ''' effects it sets esRecogida and esPagado.
    ''' </summary>
    Public Sub CrearListadoRecogida()
        esRecogida = True
        Dim t_Email As String = Email_Compania
        ' Becomes True at the first line row whose Texto19 contains "RP-", and is never reset to
        ' False afterwards.
        Dim t_pagadoRecibo As Boolean = False
        Dim t_listaResultado As New List(Of DatosListados)
        Dim t_Tasas As String = ""
        Dim t_PorcentIVA As Double = 0
        ' Running bases over the line rows: baseImpNP sums Numerico6, baseImpP sums Numerico4 and
        ' baseImp sums both. For example, lines with Numerico6 100 and 50 and Numerico4 20 and 10
        ' give 150, 30 and 180.
        Dim baseImpNP As Double = 0
        Dim baseImp As Double = 0
        Dim baseImpP As Double = 0
        Dim t_Campos2 As String = ""
        Dim t_Campos3 As String = ""
        Dim t_NifEmpresa, t_CodigoGeneral, strSql As String
        Dim t As DataTableReader
        Dim lista3 As List(Of DatosListados)
        Dim pagado As Boolean
        Dim t_Memo4 As String
        Dim fila As DatosListados

        If Not esPresupuesto Then
            t_Campos2 = "Telf_Movil1"
            t_Campos3 = "Telf_Fijo"
        End If
        t_NifEmpresa = ""
        If UCase(Idioma) = "" Then
            t_NifEmpresa = ""
        End If
        ' Read once here and used for Texto63 on every row.
        t_CodigoGeneral = ObtenerRegTaller(DatosConexion)
        ' Must be computed before the line loop. It decides whether Iva2 is added to each row's
        ' Numerico6 and whether Iva2 is taken off the totals after the header is read.
        esPagado = ComprobarPagado(t_Campos2, NumeroVentaImprimir)

        strSql = "" & t_Campos3 & "" & t_Campos3 & "" & t_Campos3 & "" & t_Campos3 & "" & t_Campos3 _
            & "" & t_Campos3 & "" & t_Campos3 & "" & t_Campos3 & ""
        If Not esPresupuesto Then
            strSql = strSql & ""
        End If
        strSql = strSql & "" & t_Campos3 & "" & t_Campos3 & "" & CStr(NumeroVentaImprimir)
        ' The tienda filter is nested, so it applies only when idCliente is also above -1.
        If DatosConexion.idCliente > -1 Then
            strSql = strSql & "" & t_Campos3 & "" & CStr(DatosConexion.idCliente)
            If DatosConexion.tienda > -1 Then
                strSql = strSql & "" & t_Campos3 & "" & CStr(DatosConexion.tienda)
            End If
        End If
        ' The extra filter is added only for a positive CodigoFiltro; zero or a negative value
        ' means no filter.
        If CodigoFiltro > 0 Then
            strSql = strSql & "" & t_Campos3 & "" & CStr(CodigoFiltro)
        End If

        t = DatosConexion.ConsultaBD_DataTableReader(strSql)

        While t.Read()
            fila = New DatosListados
            fila.Numerico1 = NumeroVentaImprimir
            fila.Texto18 = t("Texto18")
            fila.Texto19 = t("Texto19")
            If Not t_pagadoRecibo Then
                If t("Texto19").ToString.Contains("RP-") Then
                    t_pagadoRecibo = True
                End If
            End If
            fila.Numerico2 = t("Numerico2")
            fila.Numerico3 = t("Numerico3")
            fila.Numerico4 = t("Numerico4")
            fila.Numerico5 = t("Numerico5")
            fila.Numerico6 = t("Numerico6")

            ' The row shows the amount with Iva2 included, but the running bases below add the raw
            ' Numerico6. For example, Numerico6 100 and Iva2 21 give fila.Numerico6 121, while
            ' baseImpNP grows by 100.
            If Not esPagado Then
                fila.Numerico6 = t("Numerico6") + t("Iva2")
            End If

            fila.Texto30 = ""
            If Not esPresupuesto Then

                ' The fixed phone is appended only when a mobile is present. When Telf_Movil2 is
                ' not null, its text replaces whatever the Telf_Movil1 branch produced.
                If Not IsDBNull(t("Telf_Movil1")) Then
                    fila.Texto30 = "Telf.:  " & t("Telf_Movil1")
                    If Not IsDBNull(t("Telf_Fijo")) Then
                        fila.Texto30 = fila.Texto30 & "  -  " & t("Telf_Fijo")
                    End If
                End If
                If Not IsDBNull(t("Telf_Movil2")) Then
                    fila.Texto30 = "Telf.:   " & t("Telf_Movil2")
                    If Not IsDBNull(t("Telf_Fijo")) Then
                        fila.Texto30 = fila.Texto30 & "  -  " & t("Telf_Fijo")
                    End If
                End If
            End If

            baseImpNP += t("Numerico6")
            baseImp += t("Numerico6") + t("Numerico4")
            baseImpP += t("Numerico4")

            t_listaResultado.Add(fila)
        End While
        ' Closed before t is reassigned to the next query's reader.
        t.Close()

        ' IIf evaluates both branches before it chooses one. Both branches here are plain strings,
        ' so that has no side effect.
        strSql = "" & t_Campos2 & "" & t_Campos2 & "" & t_Campos2 & "" & t_Campos2 & "" & t_Campos2 _
            & "" & t_Campos2 & "" & t_Campos2 & "" & t_Campos2 & "" & t_Campos2 & "" & t_Campos2 _
            & "" & t_Campos2 & "" & t_Campos2 & "" & t_Campos2 & "" & t_Campos2 & "" & t_Campos2 _
            & "" & t_Campos2 & "" & t_Campos2 & "" & t_Campos2 & "" _
            & IIf(esPresupuesto, t_Campos2 & "", "") _
            & IIf(Not esPresupuesto, "", "") _
            & "" & t_Campos2 & "" & t_Campos2 & "" & t_Campos2 & "" & t_Campos2 & "" & NumeroVentaImprimir
        If DatosConexion.idCliente > -1 Then
            strSql = strSql & "" & t_Campos2 & "" & CStr(DatosConexion.idCliente) & "" & CStr(DatosConexion.idCliente)
            If DatosConexion.tienda > -1 Then
                strSql = strSql & "" & t_Campos2 & "" & CStr(DatosConexion.tienda) & "" & CStr(DatosConexion.tienda)
            End If
        End If

        t = DatosConexion.ConsultaBD_DataTableReader(strSql)
        Dim t0 As DatosListados
        ' Only the first header row is used. If there is none, no summary row is added and none of
        ' the header fields below are set on the line rows.
        If t.Read() Then
            t0 = New DatosListados
            ' Added to the list before its fields are set, so the loop at 149 fills it the same
            ' way as the line rows.
            t_listaResultado.Add(t0)
            t0.Numerico1 = NumeroVentaImprimir
            ' Lino0 and lino1 are checked in this order, so a non-zero lino1 overrides Lino0. For
            ' example, Lino0 21 and lino1 10 leave t_PorcentIVA at 10 with the second label.
            If Not IsDBNull(t("Lino0")) Then
                If t("Lino0") <> 0 Then
                    t_Tasas = "BASE IMP. %"
                    t_PorcentIVA = t("Lino0")
                End If
            End If

            If Not IsDBNull(t("lino1")) Then
                If t("lino1") <> 0 Then
                    t_Tasas = "BASE IMP. 0 ,00%"
                    t_PorcentIVA = t("lino1")
                End If
            End If

            ' Only when paid, Iva2 is taken off baseImp, and baseImpNP is rounded to aDecimales
            ' with halves away from zero. baseImpP is not changed. For example, baseImpNP 150 and
            ' Iva2 21 give 129.
            If esPagado Then
                baseImp -= t("Iva2")
                baseImpNP = Math.Round(baseImpNP - t("Iva2"), aDecimales, MidpointRounding.AwayFromZero)
            End If
            ' A null insurer code is passed as -1.
            Dim t_NombreAseguradora As String = obtnerNombreAseguradora(IIf(IsDBNull(t("Codigo_Aseguradora")), -1, t("Codigo_Aseguradora")))
            Dim t_Pagado_propietario As Boolean = IIf(IsDBNull(t("Pagado_Propietario")), False, t("Pagado_Propietario"))
            ' The Boolean is compared with the Pagado value of
            ' ImpresionPresupuestoPdf.FormasPagoPagado to choose between "PAGADO" and "PENDIENTE".
            Dim t_PagadoPropietario As String = IIf(t_Pagado_propietario = ImpresionPresupuestoPdf.FormasPagoPagado.Pagado, "PAGADO", "PENDIENTE")
            Dim t_Pagado_Original As Boolean = IIf(IsDBNull(t("Pagado_Original")), False, t("Pagado_Original"))
            Dim t_PagadoPropietarioOriginal As String = IIf(t_Pagado_Original, "PAGADO", "PENDIENTE")
            Dim t_Vencimiento_Pagado As Boolean = IIf(IsDBNull(t("Vencimiento_Pagado")), False, t("Vencimiento_Pagado"))
            Dim t_PagadoVencimiento As String = IIf(t_Vencimiento_Pagado, "PAGADO", "PENDIENTE")
            Dim t_Vencimiento_Pagado2 As Boolean = IIf(IsDBNull(t("Vencimiento_Pagado")), False, t("Vencimiento_Pagado"))
            Dim t_PagadoVencimiento2 As String = IIf(t_Vencimiento_Pagado2, "PAGADO", "PENDIENTE")

            ' The reader is still on the header row, so every row, line rows and summary alike,
            ' gets the same header values and the final bases.
            For Each fila In t_listaResultado
                fila.Texto31 = IIf(esPagado, "PAGADO", "PENDIENTE")
                fila.Numerico30 = aDecimales
                fila.Numerico7 = baseImp
                fila.Numerico8 = baseImpP
                fila.Numerico9 = baseImpNP
                fila.Numerico10 = t("Iva2")
                fila.Numerico11 = t("Lino1")
                fila.Texto21 = t_Tasas
                fila.Numerico20 = t_PorcentIVA

                fila.Fecha1 = t("Fecha_Albaran")
                fila.Texto20 = t_Formapago
                fila.Texto6 = t_NombreAseguradora
                fila.Memo3 = IIf(IsDBNull(t("Comentario")), "", t("Comentario"))
                fila.Memo2 = IIf(IsDBNull(t("Comentario_Ubicacion")), "", t("Comentario_Ubicacion"))
                fila.Texto7 = IIf(IsDBNull(t("Vehiculo")), "", t("Vehiculo"))
                fila.Texto5 = IIf(IsDBNull(t("Matricula")), "", t("Matricula"))
                fila.Texto23 = t_PagadoPropietario
                fila.Texto66 = t_PagadoPropietarioOriginal
                fila.Texto67 = t_PagadoVencimiento
                fila.Texto29 = t_PagadoVencimiento2
                ' The Texto17 to Texto25 columns are copied only when Telf_Movil1 is present and
                ' positive. Otherwise Texto8 to Texto15 are blanked.
                If Not IsDBNull(t("Telf_Movil1")) AndAlso t("Telf_Movil1") > 0 Then
                    fila.Texto8 = IIf(IsDBNull(t("Texto17")), "", t("Texto17"))
                    fila.Texto9 = IIf(IsDBNull(t("Texto18")), "", t("Texto18"))
                    fila.Texto10 = IIf(IsDBNull(t("Texto19")), "", t("Texto19"))
                    fila.Texto11 = IIf(IsDBNull(t("Texto20")), "", t("Texto20"))
                    fila.Texto12 = IIf(IsDBNull(t("Texto21")), "", t("Texto21"))
                    fila.Texto13 = IIf(IsDBNull(t("Texto22")), "", t("Texto22"))
                    fila.Texto14 = IIf(IsDBNull(t("Texto23")), "", t("Texto23"))
                    fila.Texto15 = IIf(IsDBNull(t("Texto24")), "", t("Texto24"))
                    fila.Texto45 = IIf(IsDBNull(t("Texto25")), "", t("Texto25"))
                Else
                    fila.Texto8 = ""
                    fila.Texto9 = ""
                    fila.Texto10 = ""
                    fila.Texto11 = ""
                    fila.Texto12 = ""
                    fila.Texto13 = ""
                    fila.Texto14 = ""
                    fila.Texto15 = ""

                End If
                'cargamos logo y datos del vehículo
                If Not IsDBNull(t("Cod_Barras")) Then
                    If t("Cantidad_Repuesto") > 0 Then
                        If CargarDatosVehiculo(t("Cantidad_Repuesto")) Then
                            Dim logo As String = Application.StartupPath & "\img\logo.jpg"

                            fila.Texto2 = IIf(t_Modelo.Length = 0, "", t_Modelo)
                            fila.Texto3 = IIf(t_Bastidor.Length = 0, "", t_Bastidor)
                            fila.Texto4 = IIf(t_NumModelo.Length = 0, "", t_NumModelo)

                            fila.Texto61 = IIf(t_Bastidor_Fabricante.Length = 0, "", t_Bastidor_Fabricante)
                            fila.Texto62 = IIf(t_codModelo.Length = 0, "", t_codModelo)
                            If t_Codigo_Vw.Length > 0 Then
                                ' Texto35 receives the path only when that file exists under the
                                ' startup folder.
                                If File.Exists(Application.StartupPath & "" & t_Codigo_Vw) Then
                                    logo = Application.StartupPath & "" & t_Codigo_Vw
                                    fila.Texto35 = logo
                                End If
                            End If
                        End If
                    End If
                End If

                fila.Texto16 = ""
                ' A fixed placeholder address is used when the company email is empty.
                fila.Texto1 = IIf(t_Email.Length = 0, "correo@example.com", t_Email)
                fila.Texto32 = IIf(t_Tld.Length = 0, "***", t_Tld) & "/" & IIf(t_NumVersion.Length = 0, "", t_NumVersion)
                fila.Texto33 = "DISPLACEMENT " & IIf(t_Displacement.Length = 0, "", t_Displacement) & "CC." & IIf(t_Potencia.Length = 0, "", t_Potencia)
                fila.Texto63 = "" & IIf(t_CodigoGeneral.Length = 0, "", t_CodigoGeneral) & " " & IIf(t_Color.Length = 0, "", t_Color)

                fila.Texto34 = t_Forma_Pago_Vencimiento
                fila.Texto36 = t_NifEmpresa
                ' The document number starts with the year of Fecha_Albaran plus a slash when
                ' t_Prefijo is set. Non-budgets then add serieFactura and, if the text is not
                ' empty, a slash and dashes.
                fila.Texto17 = IIf(t_Prefijo, CStr(Year(t("Fecha_Albaran"))) & "/", "")
                If Not esPresupuesto Then
                    fila.Texto17 = fila.Texto17 & serieFactura
                    If fila.Texto17.Length > 0 Then
                        fila.Texto17 = fila.Texto17 & "/"
                        ' Str puts a leading space before positive numbers. For example, 123
                        ' becomes " 123" with length 4, so the loop runs from 0 to 4 and adds five
                        ' dashes.
                        For i As Integer = 0 To 8 - Str(NumeroVentaImprimir).Length
                            fila.Texto17 = fila.Texto17 & "-"
                        Next
                    End If
                End If

                fila.Texto22 = Observaciones_Factura
            Next
        End If

        ' Rows for the sub-report, published as listaSubInforme at the end.
        lista3 = New List(Of DatosListados)

        If Not esPagado Then
            strSql = "" & t_Campos3 & "" & CStr(NumeroVentaImprimir)
        Else
            strSql = "" & t_Campos3 & "" & CStr(NumeroVentaImprimir)
        End If
        If DatosConexion.idCliente > -1 Then
            strSql = strSql & "" & t_Campos3 & "" & CStr(DatosConexion.idCliente)
            If DatosConexion.tienda > -1 Then
                strSql = strSql & "" & t_Campos3 & "" & CStr(DatosConexion.tienda)
            End If
        End If
        strSql = strSql & ""

        t = DatosConexion.ConsultaBD_DataTableReader(strSql)
        ' Each row copies Numerico1 to Numerico4 and carries the same due-date payment text and
        ' decimal count as the main rows.
        While t.Read()
            fila = New DatosListados
            fila.Numerico1 = t("Numerico1")
            fila.Numerico2 = t("Numerico2")
            fila.Numerico3 = t("Numerico3")
            fila.Numerico4 = t("Numerico4")
            fila.Texto34 = t_Forma_Pago_Vencimiento
            fila.Numerico30 = aDecimales
            lista3.Add(fila)
        End While
        cerrarConexion()
        pagado = False

        If Not esPresupuesto Then
            ' Takes the first row's Numerico11, which is Lino1 from the header query. Every row
            ' holds the same value when the header was read. If both queries returned nothing the
            ' list is empty and zero is used.
            Dim t_importePendiente As Double = If(t_listaResultado.Count > 0, t_listaResultado(0).Numerico11, 0)
            Dim t_sinPagos As Boolean = False

            strSql = "" & CStr(NumeroVentaImprimir)
            If DatosConexion.idCliente > -1 Then
                strSql = strSql & " And Cliente = " & CStr(DatosConexion.idCliente)
                If DatosConexion.tienda > -1 Then
                    strSql = strSql & " And Cliente_Tienda = " & CStr(DatosConexion.tienda)
                End If
            End If

            t = DatosConexion.ConsultaBD_DataTableReader(strSql)
            ' A zero in the first column marks the sale as having no payments yet; any other value
            ' marks it paid. If no row comes back, both flags stay False and the payment listing
            ' is skipped.
            If t.Read() Then
                If t("") = 0 Then
                    t_sinPagos = True
                Else
                    pagado = True
                End If
            End If

            If t_sinPagos Then
                Dim t_filtroPresupuesto As Boolean = True
                Dim t_datatable As DataTable
                ' This branch runs only for non-budgets, and then t_Campos2 is always
                ' "Telf_Movil1", so t_filtroPresupuesto ends up False here.
                If t_Campos2 = "Telf_Movil1" Then
                    t_filtroPresupuesto = False
                Else
                    t_filtroPresupuesto = True
                End If

                ' CStr of a Boolean inserts the text "True" or "False" into the query.
                strSql = "" & CStr(NumeroVentaImprimir) & "" & CStr(t_filtroPresupuesto) & ""
                If DatosConexion.idCliente > -1 Then
                    strSql = strSql & " And Cliente = " & CStr(DatosConexion.idCliente) & "" & CStr(DatosConexion.idCliente)
                    If DatosConexion.tienda > -1 Then
                        strSql = strSql & " And Cliente_Tienda = " & CStr(DatosConexion.tienda) & "" & CStr(DatosConexion.tienda)
                    End If
                End If
                strSql = strSql & ""

                t = DatosConexion.ConsultaBD_DataTableReader(strSql)
                t_datatable = DatosConexion.ConsultaBD_DataTable(strSql)
                ' Any returned payment row marks the sale as paid, even though the count query at
                ' 283 returned zero.
                If t_datatable.Rows.Count > 0 Then
                    pagado = True
                    For Each dataRow As DataRow In t_datatable.Rows
                        ' The pending amount starts from the header's Lino1 and drops by each
                        ' Importe, rounded to aDecimales. For example, 200 with payments of 50 and
                        ' 30 gives 150 and then 120, and each observation line shows the balance
                        ' after its own payment.
                        t_importePendiente = Math.Round(t_importePendiente - dataRow("Importe"), aDecimales, MidpointRounding.AwayFromZero)
                        Dim fila3 As New DatosListados
                        fila3.Texto1 = dataRow("Fecha_Albaran") & "                " & dataRow("Codigo") & " " &
                                       dataRow("Importe") & " PAGADO" & t_importePendiente
                        listaObservaciones.Add(fila3)
                    Next
                End If
                ' When MuestraPagos is set, every main row's Texto16, blanked at 214, is marked
                ' "PAGADO".
                If MuestraPagos Then
                    For Each t_dato As DatosListados In t_listaResultado
                        t_dato.Texto16 = "PAGADO"
                    Next
                End If
            End If
        End If

        ' The clause is fetched once and the same text is copied to every row.
        t_Memo4 = cagrarClausulaRecepcion()

        For Each fila In t_listaResultado
            fila.Memo4 = t_Memo4
        Next

        ' This loop runs last, so its labels replace the values put into Texto22, Texto36 and
        ' Texto45 earlier. traducirTexto is called again for each label on every row.
        For Each fila In t_listaResultado
            fila.Texto36 = traducirTexto(DatosConexion, "Cod. Cliente")
            fila.Texto37 = traducirTexto(DatosConexion, "MECÁNICA")
            fila.Texto38 = traducirTexto(DatosConexion, "CARROCERíA")
            fila.Texto39 = traducirTexto(DatosConexion, "PINTURA")
            fila.Texto40 = traducirTexto(DatosConexion, "Cód.Cliente:")
            fila.Texto41 = traducirTexto(DatosConexion, "Marca Vehículo")
            fila.Texto42 = traducirTexto(DatosConexion, "Matrícula")
            fila.Texto43 = traducirTexto(DatosConexion, "FECHA")
            fila.Texto44 = traducirTexto(DatosConexion, "Recibo:")
            fila.Texto45 = traducirTexto(DatosConexion, "MOTIVO DE INGRESO: ")
            fila.Texto46 = traducirTexto(DatosConexion, "Km")
            fila.Texto47 = traducirTexto(DatosConexion, "Kilómetros:")
            fila.Texto48 = traducirTexto(DatosConexion, "Nombre del Conductor:")
            fila.Texto49 = traducirTexto(DatosConexion, "Nombre del Cliente Contacto:")
            fila.Texto50 = traducirTexto(DatosConexion, "Teléfono de contacto:")
            fila.Texto51 = traducirTexto(DatosConexion, "Repuestos:")
            fila.Texto52 = traducirTexto(DatosConexion, "Piezas Recogidas:")
            fila.Texto53 = traducirTexto(DatosConexion, "MODELO:")
            fila.Texto54 = traducirTexto(DatosConexion, "Cód Modelo:")
            fila.Texto55 = traducirTexto(DatosConexion, "Nº Bastidor / Nº Serie")
            fila.Texto56 = traducirTexto(DatosConexion, "Nº Versión:")
            fila.Memo5 = traducirTexto(DatosConexion, "OBSERVACIONES:")
            fila.Texto57 = traducirTexto(DatosConexion, "Cliente:")
            fila.Texto58 = traducirTexto(DatosConexion, "Esta Nota de Recepción tendrá validez para la retirada de los vehículos si se adjunta la presente nota junto al comprobante de pago. No se podrán retirar los vehículos si no se dispone de alguno de estos documentos.")
            fila.Texto59 = traducirTexto(DatosConexion, "Deudas pendientes Serán abonadas por el cliente en el momento de retirar su coche del taller. Para retirar el coche del taller se deberá presentar la Nota de Recepción. Los importes que figuran en el presente documento son estimaciones       sobre el costo de las actividades solicitadas, estos importes                           pueden variar en función de los trabajos efectivos realizados.")
            fila.Texto22 = traducirTexto(DatosConexion, "Número de Serie y/o Color de la Batería: ")

            fila.Texto60 = traducirTexto(DatosConexion, "Apellidos/Razón Social:")
            fila.Texto24 = traducirTexto(DatosConexion, "Dirección:")

            fila.Texto25 = traducirTexto(DatosConexion, "Localidad:")
            fila.Texto26 = traducirTexto(DatosConexion, "Provincia:")
            fila.Texto27 = traducirTexto(DatosConexion, "C.P. :")
            fila.Texto28 = traducirTexto(DatosConexion, "Telefono1: ")
            fila.Texto64 = traducirTexto(DatosConexion, "Telefono2: ")
            fila.Texto65 = traducirTexto(DatosConexion, "Email: ")

        Next

        ' The lists are assigned to the class fields only at the end, so the caller sees them only
        ' once the method has finished.
        listaResultado = t_listaResultado
        listaSubInforme = lista3
    End Sub

End Class
