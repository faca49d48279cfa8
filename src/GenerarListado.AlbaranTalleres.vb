' Builds the report data for the workshop delivery note of sale NumeroVentaImprimir by filling
' listaResultado, listaSubInforme and listaObservaciones. Labour rows from listadosimpresion first
' become one DatosListados each in listaPlantillas, and their totals are accumulated. One header
' row is then read, and its values are copied onto every one of those items: totals, customer or
' subclient address, workshop settings and vehicle data. Linked rows with a nonzero Importe go to
' the sub-report list, and purchase or LOPD texts go to the observations. Much of the input comes
' from class-level fields such as esEmbajada, firma, decimales and the workshop settings, and each
' reader is closed before the next query reuses lector.
Imports Redimensionar
Partial Public Class GenerarListado

    ''' <summary>
    ''' Fills listaResultado, listaSubInforme and listaObservaciones for the workshop delivery note
    ''' of sale NumeroVentaImprimir.
    ''' </summary>
    Public Sub CrearListadoAlbaranTalleres()

        ' textoLOPD keeps the value of NTW unless idCliente is 1 and a commission or
        ' transport-cost row is found, and it ends up in Texto1 of every item.
        Dim textoLOPD As String = NTW
        ' These two flags are set while the rows are scanned, and they later choose the footer
        ' image and LOPD text when idCliente is 1.
        Dim tieneComision As Boolean = False
        Dim tieneGastosTransporte As Boolean = False
        Dim listaPlantillas As New List(Of DatosListados)
        Dim texto As String = ""
        ' totalIRPF takes the percentage read from the header row, and a nonzero value sets
        ' TieneIRPF at the end.
        Dim totalIRPF As Double = 0
        ' These totals cover all rows and are copied unchanged onto every item, so each item
        ' carries the grand totals, not its own amounts.
        Dim totalBase As Double = 0
        Dim totalIVA As Double = 0
        Dim totalRecargoE As Double = 0
        Dim fecha As Date = Date.Now
        Dim nombreImagen As String = ""
        Dim observacionLOPD As String = ""
        Dim tipoModelo As String = My.Resources.RecursoLang.ModeloIVAIncluido
        Dim usarIbanEnvio As Boolean = False
        ' usarIbanEnvio chooses which header columns fill Texto10 to Texto15 when no subclient
        ' data is used.
        usarIbanEnvio = UsarDatosEnvio()
        Dim modelo As String = My.Resources.RecursoLang.OptimizacionTaller
        Dim consulta As String
        Dim lector As DataTableReader
        Dim rutaImagen As String
        Dim rutaFinal As String
        Dim listasub As List(Of DatosListados)
        Dim hayCliente As Boolean
        Dim baseTotal As Double
        Dim hayPieza As Boolean
        Dim linea As DatosListados
        Dim texto2 As String

        ' The insurer name is upper-cased before the comparison, and a match replaces the modelo
        ' text that later goes into Texto36.
        If UCase(NombreAseguradora) = My.Resources.RecursoLang.TEXTOASEGURADORAEMBAJADA Then
            modelo = My.Resources.RecursoLang.TEXTODNI
        End If

        ' The esEmbajada setting for this sale decides three things: whether labour IVA is added
        ' to Numerico6, whether the header IVA is taken off the totals, and which table the
        ' linked-rows query joins.
        esEmbajada = CargarConfiguracionGeneral("ImprimirTituloEmbajadas", NumeroVentaImprimir)
        ' The shop filter is added only inside the client filter, so a tienda above -1 has no
        ' effect while idCliente is -1.
        consulta = "select * from listadosimpresion where numeroventa=" & NumeroVentaImprimir
        If bdConexion.idCliente > -1 Then
            consulta = consulta & " AND listadosimpresion.idcliente=" & bdConexion.idCliente
            If bdConexion.tienda > -1 Then
                consulta = consulta & " AND listadosimpresion.tienda=" & bdConexion.tienda
            End If
        End If

        lector = bdConexion.ConsultaBD_DataTableReader(consulta)

        Dim datosAseg As DatosListados
        ' Each row read becomes one item, in the order the query returns the rows.
        Do While lector.Read

            datosAseg = New DatosListados
            datosAseg.Numerico1 = NumeroVentaImprimir
            datosAseg.Texto18 = lector("pvp mano obra")
            datosAseg.Texto19 = lector("Texto15")

            ' Once the flag is true the check is skipped, and the "Comisi" match is case-sensitive
            ' because Texto15 is not upper-cased first.
            If tieneComision = False Then
                If lector("Texto15").ToString.Contains("Comisi") Then
                    tieneComision = True
                End If
            End If

            ' Here the value is upper-cased first, so the transport-cost match ignores case.
            If tieneGastosTransporte = False Then
                If UCase(lector("Texto15")).ToString.Contains("GASTOS DE TRANSPORTE") Then
                    tieneGastosTransporte = True
                End If

            End If
            datosAseg.Numerico2 = lector("importe")
            datosAseg.Numerico3 = lector("IVA % Manoobra")
            datosAseg.Numerico4 = lector("% IVA Piezas")
            datosAseg.Numerico5 = lector("% IVA Pintura")

            ' Numerico6 holds the net labour price, plus its IVA when esEmbajada is false; for
            ' example, PVP_Mano 100 with IVAManoObra 21 gives 121.
            datosAseg.Numerico6 = lector("PVP_Mano")
            If esEmbajada = False Then  'Si no es embajada suma el iva
                datosAseg.Numerico6 = lector("PVP_Mano") + lector("IVAManoObra")
            End If
            datosAseg.Texto30 = ""
            ' Texto30 stays empty when Tipocliente is null, and the regime suffix is added only
            ' when tipoiva is not null.
            If Not IsDBNull(lector("Tipocliente")) Then
                datosAseg.Texto30 = "D.Fisica: " & lector("Tipocliente")
                If Not IsDBNull(lector("tipoiva")) Then
                    datosAseg.Texto30 = datosAseg.Texto30 & " - Regimen General:" & lector("RegimenIVA")
                End If

            End If

            ' For example, rows with 100/21 and 50/10.5 give totalBase 150 and totalIVA 31.5,
            ' while totalRecargoE adds up the "% IVA Piezas" column.
            totalBase = totalBase + lector("PVP_Mano")
            totalIVA = totalIVA + lector("IVAManoObra")
            totalRecargoE = totalRecargoE + lector("% IVA Piezas")

            listaPlantillas.Add(datosAseg)
        Loop
        lector.Close()
        ' rutaImagen starts as the default resource path, is replaced by the firma file when that
        ' file exists under the startup folder, and can be replaced again below for idCliente 1.
        rutaImagen = Application.StartupPath & My.Resources.RecursoLang.ConexionImagenes
        If Not IsDBNull(firma) OrElse firma.Length > 0 Then
            If IO.File.Exists(Application.StartupPath & "\" & firma) Then
                rutaImagen = Application.StartupPath & "\" & firma
            End If
        End If

        ' For idCliente 1 a commission row takes priority over a transport-cost row, and when
        ' neither is found PieAlbaranTaller is used while textoLOPD keeps its starting value.
        If bdConexion.idCliente = 1 Then
            If tieneComision Then
                rutaImagen = Application.StartupPath & My.Resources.RecursoLang.LOPDTalleres
                textoLOPD = My.Resources.RecursoLang.LOPDTextoTalleres
            ElseIf tieneGastosTransporte Then
                rutaImagen = Application.StartupPath & My.Resources.RecursoLang.LOPDTalleres2
                textoLOPD = My.Resources.RecursoLang.LOPDTextoTalleres2
            Else
                rutaImagen = Application.StartupPath & My.Resources.RecursoLang.PieAlbaranTaller
            End If

        End If

        ' rutaFinal is a query fragment that is non-empty only for recargo de equivalencia with
        ' idCliente 1.
        rutaFinal = ""
        If TratamientoRecargoEquivalencia Then
            If bdConexion.idCliente = 1 Then
                rutaFinal = My.Resources.RecursoLang.REEquivalencia
            End If

        End If

        ' The header query is the resource text, then rutaFinal, then a NumeroFactura filter equal
        ' to the sale number, and the client and shop filters are applied to both
        ' ListadosImpresion and tabla.
        consulta = My.Resources.RecursoLang.PintarTituloEmbajadas & rutaFinal & " AND listadosImpresion.NumeroFactura = " & NumeroVentaImprimir
        If bdConexion.idCliente > -1 Then
            consulta = consulta & " AND ListadosImpresion.idcliente = " & bdConexion.idCliente & " AND tabla.idcliente=" & bdConexion.idCliente
            If bdConexion.tienda > -1 Then
                consulta = consulta & " AND ListadosImpresion.tienda = " & bdConexion.tienda & " AND tabla.tienda=" & bdConexion.tienda
            End If
        End If

        lector = bdConexion.ConsultaBD_DataTableReader(consulta)

        ' Only the first header row is used, and if none is found the items get no header fields
        ' and no observation text is built.
        If lector.Read Then

            ' An RE of 1 selects the recargo model and an RE of 2 selects NombreTaller, which
            ' later clears the observations; any other value keeps ModeloIVAIncluido.
            If TratamientoRecargoEquivalencia AndAlso bdConexion.idCliente = 1 Then
                If Not IsDBNull(lector("RE")) Then
                    If lector("RE") = 1 Then
                        tipoModelo = My.Resources.RecursoLang.ModeloRecargoEquivalencia
                    ElseIf lector("RE") = 2 Then
                        tipoModelo = My.Resources.RecursoLang.NombreTaller
                    End If
                End If
            End If

            ' porcentajerevision is checked after porcentajeProcesado, so when both are nonzero
            ' the revision text and percentage win.
            If Not IsDBNull(lector("porcentajeProcesado")) Then
                If lector("porcentajeProcesado") <> 0 Then
                    texto = My.Resources.RecursoLang.ImprimirComoRealizado
                    totalIRPF = lector("porcentajeProcesado")
                End If

            End If
            If Not IsDBNull(lector("porcentajerevision")) Then
                If lector("porcentajerevision") <> 0 Then
                    texto = My.Resources.RecursoLang.ImprimirComoRevision
                    totalIRPF = lector("porcentajerevision")
                End If

            End If

            ' For example, with totalBase 150, totalIVA 31.5 and a header IVAManoObra of 21, the
            ' totals become 129 for the base and 10.5 for IVA, and the base is rounded to
            ' decimales with halves away from zero.
            If esEmbajada Then
                totalIVA = totalIVA - lector("IVAManoObra")
                totalBase = Math.Round(totalBase - lector("IVAManoObra"), decimales, MidpointRounding.AwayFromZero)
            End If
            ' A null idCliente_cias is passed on as -1.
            texto2 = obtnerNombreAseguradora(IIf(IsDBNull(lector("idCliente_cias")), -1, lector("idCliente_cias")))

            For Each linea In listaPlantillas
                linea.Texto31 = IIf(esEmbajada, My.Resources.RecursoLang.SiEmbajada, My.Resources.RecursoLang.NoEmbajada)

                linea.Numerico30 = decimales
                linea.Numerico7 = totalIVA

                linea.Numerico8 = totalRecargoE
                linea.Numerico9 = totalBase

                linea.Numerico10 = lector("IVAManoObra")
                linea.Numerico11 = lector("operario")

                linea.Texto21 = texto
                linea.Numerico20 = totalIRPF
                linea.Fecha1 = lector("Fecha")
                linea.Texto20 = ModeloAlbaran
                linea.Texto41 = texto2
                linea.Texto42 = IIf(IsDBNull(lector("texto8")), "", lector("texto8"))

                ' An idsubcliente above zero selects address data for Texto8 to Texto15 and
                ' Texto45; otherwise Texto8 gets the CIFNIF resource and Texto9 to Texto15 are
                ' emptied, while Texto45 is left unset.
                If lector("idsubcliente") > 0 Then

                    Dim t1 As String
                    Dim t10 As String
                    Dim t11 As String
                    Dim t2 As String
                    Dim t3 As String
                    Dim t4 As String
                    Dim t5 As String
                    Dim t6 As String
                    Dim t7 As String
                    Dim consultaS As String
                    Dim lectorS As DataTableReader
                    Dim PasoS As Boolean

                    t1 = ""
                    t2 = ""
                    t3 = ""
                    t4 = ""
                    t5 = ""
                    t6 = ""
                    t7 = ""
                    t10 = ""
                    t11 = ""
                    PasoS = False
                    ' DatosSubClientes is read only under recargo de equivalencia, only its lowest
                    ' idDatosSubclientes row is used, and the query runs again for each item.
                    If TratamientoRecargoEquivalencia Then
                        consultaS = "select * from DatosSubClientes where numeroventa = " & NumeroVentaImprimir & " order by idDatosSubclientes"
                        lectorS = bdConexion.ConsultaBD_DataTableReader(consultaS)
                        If lectorS.Read Then
                            t1 = IIf(IsDBNull(lectorS("NumeroSiniestro")), "", lectorS("NumeroSiniestro"))
                            t2 = IIf(IsDBNull(lectorS("Nombre")), "", lectorS("Nombre"))
                            t3 = IIf(IsDBNull(lectorS("Dirección")), "", lectorS("Dirección"))
                            t4 = IIf(IsDBNull(lectorS("Código Postal")), "", lectorS("Código Postal"))
                            t5 = IIf(IsDBNull(lectorS("Localidad")), "", lectorS("Localidad"))
                            t6 = IIf(IsDBNull(lectorS("Provincia")), "", lectorS("Provincia"))
                            t7 = IIf(IsDBNull(lectorS("CIF")), "", lectorS("CIF"))
                            t10 = IIf(IsDBNull(lectorS("texto16")), "", lectorS("texto16"))
                            t11 = IIf(IsDBNull(lectorS("textolibre4")), "", lectorS("textolibre4"))
                            PasoS = True

                        End If
                        lectorS.Close()
                    End If

                    ' PasoS is true only when a subclient row was read; otherwise the same slots
                    ' come from the header row.
                    If PasoS Then
                        linea.Texto8 = t1
                        linea.Texto9 = t5
                        linea.Texto10 = t2
                        linea.Texto11 = t6
                        linea.Texto12 = t10
                        linea.Texto13 = t7
                        linea.Texto14 = t3
                        linea.Texto15 = t4
                        linea.Texto45 = t11
                    Else

                        linea.Texto8 = IIf(IsDBNull(lector("NumeroSiniestro")), "", lector("NumeroSiniestro"))
                        linea.Texto9 = IIf(IsDBNull(lector("Localidad")), "", lector("Localidad"))
                        linea.Texto11 = IIf(IsDBNull(lector("Provincia")), "", lector("Provincia"))

                        ' The *Envio columns and texto13, texto16, texto17, texto18 and texto5
                        ' fill the same Texto10 to Texto15 slots, chosen by usarIbanEnvio.
                        If usarIbanEnvio Then

                            linea.Texto10 = IIf(IsDBNull(lector("IBANEnvio")), "", lector("IBANEnvio"))
                            linea.Texto12 = IIf(IsDBNull(lector("SucursalEnvio")), "", lector("SucursalEnvio"))
                            linea.Texto13 = IIf(IsDBNull(lector("PoblacionEnvio")), "", lector("PoblacionEnvio"))
                            linea.Texto14 = IIf(IsDBNull(lector("TelefonoEnvio")), "", lector("TelefonoEnvio"))
                            linea.Texto15 = IIf(IsDBNull(lector("DescripcionPorcentaje")), "", lector("DescripcionPorcentaje"))

                        Else

                            linea.Texto10 = IIf(IsDBNull(lector("texto13")), "", lector("texto13"))
                            linea.Texto12 = IIf(IsDBNull(lector("texto16")), "", lector("texto16"))
                            linea.Texto13 = IIf(IsDBNull(lector("texto17")), "", lector("texto17"))
                            linea.Texto14 = IIf(IsDBNull(lector("texto18")), "", lector("texto18"))
                            linea.Texto15 = IIf(IsDBNull(lector("texto5")), "", lector("texto5"))

                        End If
                        linea.Texto45 = IIf(IsDBNull(lector("textolibre4")), "", lector("textolibre4"))

                    End If

                Else

                    linea.Texto8 = My.Resources.RecursoLang.CIFNIF
                    linea.Texto9 = ""
                    linea.Texto10 = ""
                    linea.Texto11 = ""
                    linea.Texto12 = ""
                    linea.Texto13 = ""
                    linea.Texto14 = ""
                    linea.Texto15 = ""

                End If

                linea.Texto16 = tipoModelo
                ' These copy class-level workshop, insurer and title settings, so every item gets
                ' identical values.
                linea.Texto1 = IIf(textoLOPD.Length = 0, "", textoLOPD)
                linea.Texto2 = IIf(cif.Length = 0, "", cif)
                linea.Texto7 = IIf(cif2.Length = 0, "", cif2)
                linea.Texto3 = IIf(NombreDelTaller.Length = 0, "", NombreDelTaller)
                linea.Texto6 = IIf(DireccionTaller.Length = 0, "", DireccionTaller)
                linea.Texto4 = IIf(Telefono1Taller.Length = 0, "", Telefono1Taller)
                linea.Texto5 = IIf(Email1Taller.Length = 0, "", Email1Taller)
                linea.Texto25 = IIf(NombreAseguradora.Length = 0, "", NombreAseguradora)
                linea.Texto26 = IIf(titulo.Length = 0, "", titulo)
                linea.Texto27 = IIf(subtitulo.Length = 0, "", subtitulo)
                linea.Texto34 = fechaAlbaran
                linea.Texto35 = rutaImagen
                linea.Texto36 = modelo
                ' Texto17 holds the year of the header Fecha followed by a resource suffix, and
                ' only when mostrarFechaesLibre is set.
                linea.Texto17 = IIf(mostrarFechaesLibre, Year(lector("Fecha")) & My.Resources.RecursoLang.FechaAlbaranAnyo, "")
                ' Vehicle fields are filled only when VehiculoTaller is not null, idVehiculo is
                ' positive and CargarDatosVehiculo returns True; empty make, model and type fall
                ' back to resource texts, while empty plate and chassis stay empty.
                If Not IsDBNull(lector("VehiculoTaller")) Then
                    If lector("idVehiculo") > 0 Then
                        If CargarDatosVehiculo(lector("idVehiculo")) Then
                            linea.Texto48 = IIf(modelo_coche.Length = 0, My.Resources.RecursoLang.Turismo, modelo_coche)
                            linea.Texto43 = IIf(marca_v.Length = 0, My.Resources.RecursoLang.TextoMarcaNoDisponible, marca_v)
                            linea.Texto44 = IIf(modelov.Length = 0, My.Resources.RecursoLang.TextoModeloNoDisponible, modelov)
                            linea.Texto47 = IIf(matricula.Length = 0, "", matricula)
                            linea.Texto46 = IIf(chasis.Length = 0, "", chasis)
                            linea.Texto69 = IIf(IsDBNull(lector("matricula")), "", lector("matricula"))
                        End If
                    End If

                End If
                linea.Texto22 = Operario
                linea.Texto28 = metodopago
                linea.Numerico29 = VentasEnEfectivo
                ' Numerico28 is fixed at 1 for every item.
                linea.Numerico28 = 1

                ' An IdVehiculoVenta of -1 sets nombreImagen, which later chooses the two-line
                ' LOPD observation instead of the single generic one.
                If Not IsDBNull(lector("IdVehiculoVenta")) Then
                    If lector("IdVehiculoVenta") = -1 Then
                        nombreImagen = My.Resources.RecursoLang.TextoVehiculoVenta
                    End If
                End If
                ' observacionLOPD is rebuilt on every pass from the same header row, so its final
                ' value does not depend on how many items exist, and FechaEntrega falls back to
                ' Fecha when null.
                observacionLOPD = My.Resources.RecursoLang.Taller & IIf(IsDBNull(lector("VehiculoDescripcion")), "", lector("VehiculoDescripcion"))
                observacionLOPD = observacionLOPD & IIf(IsDBNull(lector("matriculaVehiculo")), "", My.Resources.RecursoLang.MatriculaLang & lector("matriculaVehiculo"))
                observacionLOPD = observacionLOPD & IIf(IsDBNull(lector("Fecha Matriculacion")), "", My.Resources.RecursoLang.MatriculaLang & lector("Fecha Matriculacion"))
                observacionLOPD = observacionLOPD & My.Resources.RecursoLang.FechaAlbaranTexto
                observacionLOPD = observacionLOPD & IIf(IsDBNull(lector("FechaEntrega")), lector("Fecha"), lector("FechaEntrega"))

            Next

        End If
        lector.Close()

        listasub = New List(Of DatosListados)

        ' Linked rows are those whose FraEnlazada equals the sale number, and the join uses Tabla
        ' or Tabla2 according to esEmbajada.
        If Not esEmbajada Then
            consulta = "SELECT * FROM ListadosImpresion LEFT JOIN Tabla ON ListadosImpresion.[NumeroVenta]=Tabla.[NúmeroVenta] WHERE (((ListadosImpresion.FraEnlazada) = " & NumeroVentaImprimir
        Else
            consulta = "SELECT * FROM ListadosImpresion LEFT JOIN Tabla2 ON ListadosImpresion.[NumeroVenta]=Tabla2.[NúmeroVenta2] WHERE (((ListadosImpresion.FraEnlazada) = " & NumeroVentaImprimir
        End If
        If bdConexion.idCliente > -1 Then
            ' The client and shop filters go on ListadosImpresion when esEmbajada is true and on
            ' tabla otherwise.
            consulta = consulta & " AND " & IIf(esEmbajada, "ListadosImpresion", "tabla") & ".idcliente=" & bdConexion.idCliente
            If bdConexion.tienda > -1 Then
                consulta = consulta & " AND " & IIf(esEmbajada, "ListadosImpresion", "tabla") & ".tienda=" & bdConexion.tienda
            End If
        End If
        ' The closing parentheses are added after the optional filters so the opening ones from
        ' the WHERE clause balance, and rows with a Garantia value are excluded.
        consulta = consulta & ") AND IsNull(Garantia))"

        lector = bdConexion.ConsultaBD_DataTableReader(consulta)
        Do While lector.Read
            ' Rows with an Importe of zero are skipped, so the sub-report can be empty even when
            ' linked rows exist.
            If lector("Importe") <> 0 Then
                linea = New DatosListados
                linea.Numerico1 = lector("Importe")
                linea.Numerico2 = lector("precio")
                linea.Numerico3 = lector("cantidad")
                linea.Numerico4 = lector("dto_imp")
                linea.Texto34 = fechaAlbaran
                linea.Numerico30 = decimales
                listasub.Add(linea)
            End If
        Loop
        lector.Close()

        deshacerVenta()

        Dim lineaObs As DatosListados
        hayCliente = False
        ' The running balance starts from the operario value of the first item, or 0 when there
        ' are no items.
        baseTotal = If(listaPlantillas.Count > 0, listaPlantillas(0).Numerico11, 0)
        hayPieza = False
        consulta = "select * from ventasrefacciones where idventa=" & NumeroVentaImprimir
        If bdConexion.idCliente > -1 Then
            consulta = consulta & " AND idcliente = " & bdConexion.idCliente
            If bdConexion.tienda > -1 Then
                consulta = consulta & " AND tienda = " & bdConexion.tienda
            End If
        End If

        lector = bdConexion.ConsultaBD_DataTableReader(consulta)
        ' Only the first ventasrefacciones row counts: a tipoventa of 0 marks a parts sale and any
        ' other value marks a customer, and with no rows both flags stay false.
        If lector.Read Then
            If lector("tipoventa") = 0 Then
                hayPieza = True
            Else
                hayCliente = True
            End If
        End If
        lector.Close()

        If hayPieza Then
            consulta = "select * from ventasrefaccionescompras where idventa=" & NumeroVentaImprimir & " AND [pedido taller]=0"
            If bdConexion.idCliente > -1 Then
                consulta = consulta & " AND idcliente = " & bdConexion.idCliente & " AND idclientecompra = " & bdConexion.idCliente
                If bdConexion.tienda > -1 Then
                    consulta = consulta & " AND tienda = " & bdConexion.tienda & " AND tiendacompra = " & bdConexion.tienda
                End If
            End If
            consulta = consulta & " order by [pedido taller]"

            Dim dtObs As DataTable
            dtObs = bdConexion.ConsultaBD_DataTable(consulta)
            ' Any purchase row sets hayCliente, which stops the LOPD observations below from being
            ' added.
            If dtObs.Rows.Count > 0 Then
                hayCliente = True
                For Each filaCompra As DataRow In dtObs.Rows
                    ' For example, starting at 500, purchases of bruto 120 and 80 print balances
                    ' of 380 and 300, each rounded to decimales.
                    baseTotal = Math.Round(baseTotal - filaCompra("bruto"), decimales, MidpointRounding.AwayFromZero)

                    lineaObs = New DatosListados
                    lineaObs.Texto1 = filaCompra("Fecha") & My.Resources.RecursoLang.TextoCompra & filaCompra("bruto") & " " & filaCompra("descripcion") & " " & baseTotal
                    listaObservaciones.Add(lineaObs)
                Next

            End If

        End If
        ' MuestraPagos overwrites Texto16 on every item with a fixed marker, but the check below
        ' uses the local tipoModelo, so it is not affected.
        If MuestraPagos Then
            For Each linea In listaPlantillas
                linea.Texto16 = "IMPRIMIR_PAGOS"
            Next
        End If

        ' With no customer or purchases, an IdVehiculoVenta of -1 adds two LOPD lines, and
        ' otherwise one generic line is added.
        If hayCliente = False Then

            If nombreImagen.Length > 0 Then
                lineaObs = New DatosListados
                lineaObs.Texto1 = My.Resources.RecursoLang.TextoLOPD & nombreImagen
                listaObservaciones.Add(lineaObs)

                lineaObs = New DatosListados
                lineaObs.Texto1 = My.Resources.RecursoLang.TextoLOPD1 & observacionLOPD
                listaObservaciones.Add(lineaObs)
            Else
                lineaObs = New DatosListados
                lineaObs.Texto1 = My.Resources.RecursoLang.TextoLOPD2
                listaObservaciones.Add(lineaObs)
            End If

        End If

        ' When RE was 2, every observation is removed, including the purchase lines added above
        ' and anything the list already held before this method ran.
        If TratamientoRecargoEquivalencia AndAlso bdConexion.idCliente = 1 Then
            If tipoModelo = My.Resources.RecursoLang.NombreTaller Then
                listaObservaciones.Clear()
            End If
        End If

        ' The labels are translated once per item through traducirTexto, and all items get the
        ' same texts.
        For Each linea In listaPlantillas

            linea.Texto58 = traducirTexto(bdConexion, My.Resources.RecursoLang.Total1)
            linea.Texto51 = traducirTexto(bdConexion, My.Resources.RecursoLang.TextoImponibleTaller)
            linea.Texto59 = traducirTexto(bdConexion, My.Resources.RecursoLang.Total2)
            linea.Texto60 = traducirTexto(bdConexion, My.Resources.RecursoLang.Total3)
            linea.Texto52 = traducirTexto(bdConexion, My.Resources.RecursoLang.Total4)
            linea.Texto53 = traducirTexto(bdConexion, My.Resources.RecursoLang.IVABase2)
            linea.Texto54 = traducirTexto(bdConexion, My.Resources.RecursoLang.Operacion)
            linea.Texto55 = traducirTexto(bdConexion, My.Resources.RecursoLang.Tipo)
            linea.Texto56 = traducirTexto(bdConexion, My.Resources.RecursoLang.LibroTitulo5)
            linea.Texto57 = traducirTexto(bdConexion, My.Resources.RecursoLang.Total5)

            linea.Texto37 = traducirTexto(bdConexion, My.Resources.RecursoLang.Mano)
            linea.Texto38 = traducirTexto(bdConexion, My.Resources.RecursoLang.Piezas)
            linea.Texto39 = traducirTexto(bdConexion, My.Resources.RecursoLang.Pintura)
            linea.Texto40 = traducirTexto(bdConexion, My.Resources.RecursoLang.Neumaticos)

            linea.Texto63 = traducirTexto(bdConexion, My.Resources.RecursoLang.VentaNumero)
            linea.Texto61 = traducirTexto(bdConexion, My.Resources.RecursoLang.Fecha)
            linea.Texto62 = traducirTexto(bdConexion, My.Resources.RecursoLang.Matricula)
            linea.Texto50 = traducirTexto(bdConexion, My.Resources.RecursoLang.LIBROCODIGO)
            linea.Texto64 = traducirTexto(bdConexion, My.Resources.RecursoLang.Operario)

            linea.Texto66 = traducirTexto(bdConexion, My.Resources.RecursoLang.Total7)
            linea.Texto67 = traducirTexto(bdConexion, My.Resources.RecursoLang.LibroTitulo6)
            linea.Texto68 = traducirTexto(bdConexion, My.Resources.RecursoLang.VentaViaDescuento)

            linea.Texto65 = traducirTexto(bdConexion, My.Resources.RecursoLang.Horario)

        Next

        ' listaResultado refers to the same list whose items were filled above.
        listaResultado = listaPlantillas
        listaSubInforme = listasub

        ' TieneIRPF is only ever set to True here; it is not reset when the percentage is zero.
        If totalIRPF <> 0 Then
            TieneIRPF = True
        End If

    End Sub

End Class
