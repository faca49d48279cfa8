' Builds the rows a work-order report prints for one sale or budget number, reading only the
' database through bdConexion. Each sale line becomes a DatosListados in dlst, while running sums
' of base, tax and total are kept. A second query joins the same lines to cdgCli, and only its
' first row stamps the shared header data (totals, client, vehicle, numbering, commercial) onto
' every collected row. Order lines from LineasLC or LineasPres then fill the sub-report list. For
' sales, LineasLC rows may also be appended to listaObservaciones. Translated labels are added
' last, and both lists are published to listaResultado and listaSubInforme.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing.Bitmap
Imports System.Drawing.Imaging
Imports System.ServiceProcess
Imports System.Windows
Imports ThoughtWorks.QRCode.Codec
Imports ThoughtWorks.QRCode.Codec.Data
Imports ThoughtWorks.QRCode.Codec.Util

Partial Public Class GenerarListado

    ''' <summary>
    ''' Builds two lists for the work order report. The first has one row per sale line, with the
    ''' header data repeated on each row. The second has one row per order line for the sub-report.
    ''' NumeroVentaImprimir, esPresupuesto and bdConexion must be set before this is called.
    ''' </summary>
    Public Sub CrearListadoOrdenTrabajo()

        'Consultas y Condiciones
        esOrdenTrabajo = True
        ' Copied once here and written into Texto16 of every row in the header loop; it is blanked
        ' again near the end when MuestraPagos is True.
        Dim TextoCondiciones As String
        TextoCondiciones = BDUtilidades.comentarioVenta
        ' Turns True once any line's CodGestion contains "LC", and never turns back. Later it
        ' picks which Estado value of LineasLC rows becomes observations.
        Dim imprimirEstado As Boolean = False
        Dim dlst As New List(Of DatosListados)
        Dim reg As DatosListados
        Dim SinDefinirEstado As String = "SIN DEFINIR"
        ' Holds the freight marker rather than a tax value: "F" for a nonzero CobPortes, "P" for a
        ' nonzero ImportePortesFijo. ImportePortesFijo is tested second, so "P" wins when both are
        ' set.
        Dim Irpf As String = ""
        ' BaseDto sums each line's BaseImpo plus any freight amount. It reaches every row as
        ' Numerico20.
        Dim BaseDto As Double = 0
        Dim TotalIva As Double = 0
        Dim TotalBase As Double = 0
        Dim TotalTotal As Double = 0
        Dim fechaEntrega As Date = Date.Now
        Dim NombreSeguro As String = ""
        Dim NombreAuxSeguro As String = ""
        Dim NumeroBD As String = " "
        Dim NumeroW As String = ""
        ' NumeroW goes around every column name, bare for a presupuesto and a sale alike. Both strings
        ' are spliced into every query below, so they must be set before any query is built.
        If Not esPresupuesto Then
            NumeroBD = " "
            NumeroW = ""
        End If
        ' Country prefix written to Texto20. The poliglota setting is upper-cased before
        ' comparing, so "true" or "True" also switches it to PaisPoliglota.
        Dim PreCoun As String = Configuracion.CodigoPais

        If UCase(Configuracion.UsarPoliglota).Equals("TRUE") Then
            PreCoun = Configuracion.PaisPoliglota
        End If

        anyo = comprobarEmpezadoPorNumCero(NumeroBD, NumeroVentaImprimir)
        ' With NumeroBD " ", NumeroW "" and NumEmpresa "1", this starts as " SELECT
        ' LPXV1.CodGestion, NomArt, ..." and reads the Ventas1 table under the alias LPXV1.
        Dim sqlPresupuesto As String = " SELECT " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "CodGestion" & NumeroW & ", " &
                                                                   NumeroW & "NomArt" & NumeroW & ", " &
                                                                  NumeroW & "NumSerieLc" & NumeroW & ", " &
                                                                  NumeroW & "Vehiculo" & NumeroW & ", " &
                                                                  NumeroW & "Fecha" & NumeroW & ", " &
                                                                  NumeroW & "Hora" & NumeroW & ", " &
                                                                  NumeroW & "TipoVenta" & NumeroW & ", " &
                                                                  NumeroW & "precio" & NumeroW & ", " &
                                                                  NumeroW & "Total" & NumeroW & ", " &
                                                                  NumeroW & "BaseImpo" & NumeroW & ", " &
                                                                  NumeroW & "TotalImpuesto1" & NumeroW & ", " &
                                                                  NumeroW & "TotalImpuesto2" & NumeroW & ", " &
                                                                  NumeroW & "Irpf" & NumeroW & ", " &
                                                                  NumeroW & "Tipoiva" & NumeroW & ", " &
                                                                  NumeroW & "TipoIva2" & NumeroW & ", " &
                                                                  NumeroW & "TipoIrpf" & NumeroW & ", "
        ' NumVenta and Matricula are selected only for sales. Matricula is read below only inside
        ' the sale branch, so a budget never asks for the missing column.
        If Not esPresupuesto Then
            sqlPresupuesto = sqlPresupuesto & NumeroW & "NumVenta" & NumeroW & ", " & NumeroW & "Matricula" & NumeroW & ", "
        End If
        ' NumeroVentaImprimir is trimmed and spliced in without quotes, so it must hold plain
        ' numeric text for the WHERE clause to parse.
        sqlPresupuesto = sqlPresupuesto &  NumeroW & "DocAsociado" & NumeroW & ", " &
                                                                  NumeroW & "Seccion" & NumeroW & ", " &
                                                                  NumeroW & "UnidadEntrada" & NumeroW & ", " &
                                                                  NumeroW & "Empleado" & NumeroW & " FROM " & NumeroBD & "Ventas" & Configuracion.NumEmpresa & " as " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & " WHERE " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "NumVenta" & NumeroW & " = " & Trim(NumeroVentaImprimir)
        ' The shop filter sits inside the client filter. A tienda above -1 narrows the query only
        ' when idCliente is also above -1.
        If bdConexion.idCliente > -1 Then
            sqlPresupuesto &= " AND " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "CodCliente" & NumeroW & " = " & bdConexion.idCliente
            If bdConexion.tienda > -1 Then
                sqlPresupuesto &= " AND " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "Tienda" & NumeroW & " = " & bdConexion.tienda
            End If
        End If
        ' A positive uniTiempo limits the lines to those whose CodGestion equals it. Zero or less
        ' keeps every line of the sale.
        If ObjDtoCadena1.uniTiempo > 0 Then
            sqlPresupuesto = sqlPresupuesto & " AND " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "CodGestion" & NumeroW & "=" & ObjDtoCadena1.uniTiempo
        End If
        Dim dtPresupuesto As DataTableReader = bdConexion.ConsultaBD_DataTableReader(sqlPresupuesto)

        While dtPresupuesto.Read()
            reg = New DatosListados
            ' Each row carries the same sale number, because the report repeats header data per
            ' line.
            reg.Numerico1 = NumeroVentaImprimir

            reg.Texto18 = dtPresupuesto("NomArt")
            reg.Texto19 = dtPresupuesto("CodGestion")

            reg.Texto40 = obtenerNombreSeccion(dtPresupuesto("Seccion"), dtPresupuesto("UnidadEntrada"))

            reg.Texto46 = ObtenerNomEmpleados(bdConexion, dtPresupuesto("Empleado"))
            reg.Texto48 = dtPresupuesto("UnidadEntrada")

            ' Contains is case-sensitive, so only an upper-case "LC" in CodGestion sets the flag.
            If Not imprimirEstado Then
                If dtPresupuesto("CodGestion").ToString.Contains("LC") Then
                    imprimirEstado = True
                End If
            End If

            reg.Numerico2 = dtPresupuesto("precio")
            reg.Numerico3 = dtPresupuesto("Total")
            reg.Numerico4 = dtPresupuesto("BaseImpo")


            reg.Numerico5 = dtPresupuesto("TotalImpuesto1")

            reg.Numerico6 = dtPresupuesto("TotalImpuesto2")
            ' Irpf is folded into Numerico6 unless BreakAgrupacion is set. For example,
            ' TotalImpuesto2 21 and Irpf -15 give 6.
            If Not BreakAgrupacion Then
                reg.Numerico6 += dtPresupuesto("Irpf")
            End If


            ' For sales the text becomes "Factura: <doc>  <matricula><br><serie>  <vehiculo>".
            ' Matricula is added only when DocAsociado is present. The serial part is independent
            ' of it, so the text can begin with "<br>".
            reg.Texto30 = ""
            If Not esPresupuesto Then
                If Not IsDBNull(dtPresupuesto("DocAsociado")) Then
                    reg.Texto30 = "Factura: " & dtPresupuesto("DocAsociado")
                    If Not IsDBNull(dtPresupuesto("Matricula")) Then
                        reg.Texto30 = reg.Texto30 & "  " & dtPresupuesto("Matricula")
                    End If
                End If
                If Not IsDBNull(dtPresupuesto("NumSerieLc")) Then
                    reg.Texto30 = reg.Texto30 & "<br>" & dtPresupuesto("NumSerieLc")
                    If Not IsDBNull(dtPresupuesto("Vehiculo")) Then
                        reg.Texto30 = reg.Texto30 & "  " & dtPresupuesto("Vehiculo")
                    End If
                End If
            End If


            ' Running sums over all lines. With lines (BaseImpo 100, TotalImpuesto2 21, Total 121)
            ' and (50, 10.5, 60.5), BaseDto = 150, TotalIva = 181.5 and TotalTotal = 181.5.
            BaseDto += dtPresupuesto("BaseImpo")
            TotalIva += dtPresupuesto("BaseImpo") + dtPresupuesto("TotalImpuesto2")
            TotalTotal += dtPresupuesto("Total")

            dlst.Add(reg)
        End While
        ' The reader is closed before the variable is reused for the join query.
        dtPresupuesto.Close()
        ' Adds every cdgCli column to the same line columns, joining lines to their client on
        ' CodCliente. Only the first resulting row is used.
        sqlPresupuesto = " SELECT " & NumeroBD & "CdgCli.*, " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "CodGestion" & NumeroW & ", " &
                                             NumeroW & "NomArt" & NumeroW & ", " &
                                             NumeroW & "NumSerieLc" & NumeroW & ", " &
                                             NumeroW & "Vehiculo" & NumeroW & ", " &
                                             NumeroW & "Fecha" & NumeroW & ", " &
                                             NumeroW & "Hora" & NumeroW & ", " &
                                             NumeroW & "TipoVenta" & NumeroW & ", " &
                                             NumeroW & "precio" & NumeroW & ", " &
                                             NumeroW & "Total" & NumeroW & ", " &
                                             NumeroW & "BaseImpo" & NumeroW & ", " &
                                             NumeroW & "TotalImpuesto1" & NumeroW & ", " &
                                             NumeroW & "TotalImpuesto2" & NumeroW & ", " &
                                             NumeroW & "Irpf" & NumeroW & ", " &
                                             NumeroW & "Tipoiva" & NumeroW & ", " &
                                             NumeroW & "TipoIva2" & NumeroW & ", " &
                                             NumeroW & "TipoIrpf" & NumeroW & ", "
        If Not esPresupuesto Then
            sqlPresupuesto = sqlPresupuesto & NumeroW & "NumVenta" & NumeroW & ", "
        End If
        sqlPresupuesto = sqlPresupuesto & NumeroW & "DocAsociado" & NumeroW & ", " &
                                             NumeroW & "Seccion" & NumeroW & ", " &
                                             NumeroW & "UnidadEntrada" & NumeroW & ", " &
                                             NumeroW & "Empleado" & NumeroW & " FROM " & NumeroBD & "Ventas" & Configuracion.NumEmpresa & " as " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & ", " & NumeroBD & "cdgCli WHERE " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "NumVenta" & NumeroW & " = " & NumeroVentaImprimir & " AND " & NumeroBD & "cdgCli.CodCliente = " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "CodCliente" & NumeroW
        If bdConexion.idCliente > -1 Then
            ' When a client is given, both the line table and cdgCli are pinned to it, and
            ' likewise to the shop.
            sqlPresupuesto &= " AND " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "CodCliente" & NumeroW & " = " & bdConexion.idCliente & " AND " & NumeroBD & "cdgCli.CodCliente = " & bdConexion.idCliente
            If bdConexion.tienda > -1 Then
                sqlPresupuesto &= " AND " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "Tienda" & NumeroW & " = " & bdConexion.tienda & " AND " & NumeroBD & "cdgCli.Tienda = " & bdConexion.tienda
            End If
        End If

        If ObjDtoCadena1.uniTiempo > 0 Then
            sqlPresupuesto = sqlPresupuesto & " AND " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "CodGestion" & NumeroW & "=" & ObjDtoCadena1.uniTiempo
        End If
        dtPresupuesto = bdConexion.ConsultaBD_DataTableReader(sqlPresupuesto)

        ' With no joined row, the rows in dlst keep no header values: totals, vehicle, numbering
        ' and condition text stay unset.
        If dtPresupuesto.Read() Then

            If Not IsDBNull(dtPresupuesto("CobPortes")) Then
                If dtPresupuesto("CobPortes") <> 0 Then
                    Irpf = "F"
                    BaseDto += dtPresupuesto("CobPortes")
                End If
            End If

            If Not IsDBNull(dtPresupuesto("ImportePortesFijo")) Then
                If dtPresupuesto("ImportePortesFijo") <> 0 Then
                    Irpf = "P"
                    BaseDto += dtPresupuesto("ImportePortesFijo")
                End If
            End If

            ' For a sale, TotalBase starts at 0 and becomes -BaseImpo of the first row, and the
            ' two other sums are taken from it. Adding that same BaseImpo back at the next step
            ' brings TotalBase to exactly 0. With the example sums and a first row of (100, 21,
            ' 121), TotalIva ends at -100 - 181.5 + 21 = -260.5.
            If Not esPresupuesto Then
                TotalBase -= dtPresupuesto("BaseImpo")
                TotalIva = TotalBase - TotalIva
                TotalTotal = TotalBase - TotalTotal
            End If

            ' For a budget, the first row's values are simply added. With the same example, this
            ' gives TotalBase 100, TotalIva 202.5 and TotalTotal 302.5.
            TotalBase += dtPresupuesto("BaseImpo")
            TotalIva += dtPresupuesto("TotalImpuesto2")
            TotalTotal += dtPresupuesto("Total")


            ' Every row gets identical header values, all taken from the first joined row and the
            ' sums above.
            For Each item In dlst
                item.Texto31 = IIf(esPresupuesto, "Tipo de IVA", "Tipo IVA")
                item.Numerico30 = BaseDtoNum
                item.Numerico7 = TotalBase
                item.Numerico8 = TotalIva
                item.Numerico9 = TotalTotal
                ' Numerico10 and Numerico11 are the first joined row's BaseImpo and
                ' TotalImpuesto2. Numerico11 of dlst(0) is read again further down as sAT.
                item.Numerico10 = dtPresupuesto("BaseImpo")
                item.Numerico11 = dtPresupuesto("TotalImpuesto2")

                item.Texto21 = Irpf
                item.Numerico20 = BaseDto

                item.Fecha1 = dtPresupuesto("Fecha")
                item.Texto20 = PreCoun

                ' Only a positive IdVehiculo fills the vehicle and client contact fields.
                ' Otherwise Texto8 says "Sin Vehiculo" and the rest are blank. Km (Texto45) is
                ' written only in the vehicle branch.
                If dtPresupuesto("IdVehiculo") > 0 Then
                    item.Texto8 = IIf(IsDBNull(dtPresupuesto("NumBastidor")), "", dtPresupuesto("NumBastidor"))
                    item.Texto9 = IIf(IsDBNull(dtPresupuesto("NumSerie")), "", dtPresupuesto("NumSerie"))
                    item.Texto10 = IIf(IsDBNull(dtPresupuesto("Vehiculo")), "", dtPresupuesto("Vehiculo"))
                    item.Texto11 = IIf(IsDBNull(dtPresupuesto("Telefono")), "", dtPresupuesto("Telefono"))
                    item.Texto12 = IIf(IsDBNull(dtPresupuesto("CodigoPostal")), "", dtPresupuesto("CodigoPostal"))
                    item.Texto13 = IIf(IsDBNull(dtPresupuesto("Domicilio")), "", dtPresupuesto("Domicilio"))
                    item.Texto14 = IIf(IsDBNull(dtPresupuesto("FechaMatriculacion")), "", dtPresupuesto("FechaMatriculacion"))
                    item.Texto15 = IIf(IsDBNull(dtPresupuesto("Modelo")), "", dtPresupuesto("Modelo"))
                    item.Texto45 = IIf(IsDBNull(dtPresupuesto("Km")), "", dtPresupuesto("Km"))
                Else
                    item.Texto8 = "Sin Vehiculo"
                    item.Texto9 = ""
                    item.Texto10 = ""
                    item.Texto11 = ""
                    item.Texto12 = ""
                    item.Texto13 = ""
                    item.Texto14 = ""
                    item.Texto15 = ""
                End If

                Dim CodSegNew As String = ""
                Dim RutaCodSegNew As String = ""

                ' Three gates apply in order: CodSeguridad present, nSerie positive, and
                ' CargarDatosVehiculo returning True. Only then are FileSegNew, NomImgFoto,
                ' NomImgFirma and the name fields copied into the row.
                If Not IsDBNull(dtPresupuesto("CodSeguridad")) Then
                    If dtPresupuesto("nSerie") > 0 Then
                        If CargarDatosVehiculo(dtPresupuesto("nSerie")) Then
                            RutaCodSegNew = Application.StartupPath & "\CodSeg\"
                            ' Empty file and image names become a single space, while the surnames
                            ' stay as empty strings.
                            item.Texto2 = IIf(FileSegNew.Length = 0, " ", FileSegNew)
                            item.Texto7 = IIf(IsDBNull(dtPresupuesto("Garantia")), "", dtPresupuesto("Garantia"))

                            item.Texto3 = IIf(NomImgFoto.Length = 0, " ", NomImgFoto)
                            item.Texto4 = IIf(NomImgFirma.Length = 0, " ", NomImgFirma)

                            item.Texto25 = IIf(NombreAux.Length = 0, " ", NombreAux)
                            item.Texto5 = IIf(Apellido1Aux.Length = 0, "", Apellido1Aux)
                            item.Texto27 = IIf(Apellido2Aux.Length = 0, "", Apellido2Aux)

                            ' Texto35 gets a full path only when ValRealUsuYContra is non-empty
                            ' and that file exists in the imagenes folder under the startup path.
                            If RealUsuYcontra.ValRealUsuYContra.Length > 0 Then
                                If File.Exists(Application.StartupPath & "\imagenes\" & RealUsuYcontra.ValRealUsuYContra) Then
                                    RutaCodSegNew = Application.StartupPath & "\imagenes\" & RealUsuYcontra.ValRealUsuYContra
                                    item.Texto35 = RutaCodSegNew
                                End If
                            End If

                        End If
                    End If
                End If

                item.Texto16 = TextoCondiciones
                item.Texto1 = IIf(CodSegNew.Length = 0, " ", CodSegNew)
                ' These fields are copied whether or not CargarDatosVehiculo ran. Texto33 joins
                ' three values with "_": for example, NSSSAux "", TSSAux "A" and NumFAMILIAux ""
                ' give " _A_".
                item.Texto32 = IIf(DNIAux.Length = 0, " ", DNIAux)
                item.Texto33 = IIf(NSSSAux.Length = 0, " ", NSSSAux) & "_" & IIf(TSSAux.Length = 0, " ", TSSAux) & "_" & IIf(NumFAMILIAux.Length = 0, "", NumFAMILIAux)
                item.Texto34 = PrefactAux
                item.Texto36 = SinDefinirEstado
                ' A budget number starts with "PRS", the year of Fecha and a dash. A sale starts
                ' empty and takes PrefactAux next.
                item.Texto17 = IIf(esPresupuesto, "PRS" & Year(dtPresupuesto("Fecha")) & "-", "")

                If Not esPresupuesto Then
                    item.Texto17 = item.Texto17 & PrefactAux
                    ' The dash and padding are added only when Texto17 is non-empty, which for a
                    ' sale means PrefactAux is non-empty.
                    If item.Texto17.Length > 0 Then
                        item.Texto17 = item.Texto17 & "-"
                        ' Str puts a leading space before a non-negative number. For 123 it
                        ' returns " 123" (length 4), so the loop runs 0 To 4 and appends five
                        ' zeros.
                        For i As Integer = 0 To (8 - Str(NumeroVentaImprimir).Length)
                            item.Texto17 = item.Texto17 & "0"
                        Next i
                    End If
                End If

                If Not IsDBNull(dtPresupuesto("CajaFuerte")) Then
                    ' CajaFuerte is compared with -1, the integer form of True, and only then is
                    ' the tag added.
                    If dtPresupuesto("CajaFuerte") = -1 Then
                        item.Texto22 = " (CajaFuerte)"
                    End If
                End If

                If Not esPresupuesto Then
                    ' Builds "Comercial: <name>  [<phone>] _ <mobile>". Each missing part is left
                    ' out entirely, including its brackets or separator.
                    item.Texto23 = "Comercial: " & IIf(IsDBNull(dtPresupuesto("DescripcionComercial")), "", dtPresupuesto("DescripcionComercial"))
                    item.Texto23 = item.Texto23 & IIf(IsDBNull(dtPresupuesto("Telefono")), "", "  [" & dtPresupuesto("Telefono") & "]")
                    item.Texto23 = item.Texto23 & IIf(IsDBNull(dtPresupuesto("MovilPresupuesto")), "", " _ " & dtPresupuesto("MovilPresupuesto"))
                    item.Texto24 = " " & IIf(IsDBNull(dtPresupuesto("Fecha")), dtPresupuesto("Fecha"), dtPresupuesto("Fecha"))
                End If

            Next

        End If

        ' Holds the sub-report rows, one per order line, published as listaSubInforme at the end.
        Dim listaResultadoRV As New List(Of DatosListados)
        Dim r_sqlL As String
        ' Sales read their lines from LineasLC and budgets from LineasPres, both filtered by the
        ' same sale number.
        If Not esPresupuesto Then
            r_sqlL = " SELECT " & NumeroBD & "LineasLC" & Configuracion.NumEmpresa & ".* FROM " & NumeroBD & "LineasLC" & Configuracion.NumEmpresa & " WHERE " & NumeroBD & "LineasLC" & Configuracion.NumEmpresa & "." & NumeroW & "NumVenta" & NumeroW & " = " & NumeroVentaImprimir
        Else
            r_sqlL = " SELECT " & NumeroBD & "LineasPres" & Configuracion.NumEmpresa & ".* FROM " & NumeroBD & "LineasPres" & Configuracion.NumEmpresa & " WHERE " & NumeroBD & "LineasPres" & Configuracion.NumEmpresa & "." & NumeroW & "NumVenta" & NumeroW & " = " & NumeroVentaImprimir
        End If

        If bdConexion.idCliente > -1 Then
            ' These filter columns are unqualified, since this query reads a single table.
            r_sqlL &= " AND " & NumeroW & "CodCliente" & NumeroW & " = " & bdConexion.idCliente
            If bdConexion.tienda > -1 Then
                r_sqlL &= " AND " & NumeroW & "Tienda" & NumeroW & " = " & bdConexion.tienda
            End If
        End If

        ' Lines are sorted by sale and then by line number, which sets the sub-report order.
        r_sqlL &= " ORDER BY " & NumeroW & "NumVenta" & NumeroW & " ASC, " & NumeroW & "NumLinea" & NumeroW & " ASC"

        dtPresupuesto = bdConexion.ConsultaBD_DataTableReader(r_sqlL)
        While dtPresupuesto.Read()
            reg = New DatosListados
            ' Each sub-report row holds the line number, quantity, price and total, plus the
            ' shared PrefactAux and BaseDtoNum.
            reg.Numerico1 = dtPresupuesto("NumLinea")
            reg.Numerico2 = dtPresupuesto("Cantidad")
            reg.Numerico3 = dtPresupuesto("precio")
            reg.Numerico4 = dtPresupuesto("Total")

            reg.Texto34 = PrefactAux
            reg.Numerico30 = BaseDtoNum
            listaResultadoRV.Add(reg)
        End While
        ' The LineasLC rows below are added to listaObservaciones after this call.
        CrearListaObservaciones()
        If Not esPresupuesto Then
            ' dlst(0) is read only when the first query returned at least one line. With none,
            ' the value is 0.
            Dim sAT As Double = If(dlst.Count > 0, dlst(0).Numerico11, 0)
            Dim encAs As Boolean = False
            'consulta lc
            r_sqlL = " SELECT " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & ".* FROM " & NumeroBD & "Ventas" & Configuracion.NumEmpresa & " as " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & " where " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & ".NumVenta= " & NumeroVentaImprimir
            If bdConexion.idCliente > -1 Then
                r_sqlL &= " AND " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "CodCliente" & NumeroW & " = " & bdConexion.idCliente
                If bdConexion.tienda > -1 Then
                    r_sqlL &= " AND " & NumeroBD & "LPXV" & Configuracion.NumEmpresa & "." & NumeroW & "Tienda" & NumeroW & " = " & bdConexion.tienda
                End If
            End If

            dtPresupuesto = bdConexion.ConsultaBD_DataTableReader(r_sqlL)
            If dtPresupuesto.Read Then
                If dtPresupuesto("NumSerieLc") = 0 Then
                    encAs = True
                Else
                    MuestraPagos = True
                End If
            End If

            If encAs = True Then

                ' verLC ends up as the opposite of imprimirEstado. Concatenated into the SQL, it
                ' becomes the text True or False compared with Estado.
                Dim verLC As Boolean = True
                Dim tVentasOT As DataTable
                If imprimirEstado = True Then
                    verLC = False
                Else
                    verLC = True
                End If
                r_sqlL = " SELECT " & NumeroBD & "LineasLC" & Configuracion.NumEmpresa & ".* FROM " & NumeroBD & "LineasLC" & Configuracion.NumEmpresa & " where " & NumeroBD & "LineasLC" & Configuracion.NumEmpresa & "." & NumeroW & "NumVenta= " & NumeroVentaImprimir & " and " & NumeroBD & "LineasLC" & Configuracion.NumEmpresa & "." & NumeroW & "Estado" & NumeroW & " = " & verLC
                If bdConexion.idCliente > -1 Then
                    r_sqlL &= " AND " & NumeroBD & "LineasLC" & Configuracion.NumEmpresa & "." & NumeroW & "CodCliente" & NumeroW & " = " & bdConexion.idCliente
                    If bdConexion.tienda > -1 Then
                        r_sqlL &= " AND " & NumeroBD & "LineasLC" & Configuracion.NumEmpresa & "." & NumeroW & "Tienda" & NumeroW & " = " & bdConexion.tienda
                    End If
                End If
                r_sqlL &= " ORDER BY " & NumeroBD & "LineasLC" & Configuracion.NumEmpresa & "." & NumeroW & "NumVenta" & NumeroW & ", " & NumeroBD & "LineasLC" & Configuracion.NumEmpresa & "." & NumeroW & "NumLinea" & NumeroW

                dtPresupuesto = bdConexion.ConsultaBD_DataTableReader(r_sqlL)
                ' Only the DataTable copy of this query is iterated below.
                tVentasOT = bdConexion.ConsultaBD_DataTable(r_sqlL)

                If tVentasOT.Rows.Count > 0 Then
                    encAs = True
                    For Each row As DataRow In tVentasOT.Rows
                        ' Each matching line adds one observation: its Fecha, Campos, a "<br> Por:
                        ' " break, TotalImpuesto2 and descripcion. Its TotalImpuesto2 is also
                        ' taken off sAT.
                        sAT -= row("TotalImpuesto2")
                        Dim n As New DatosListados
                        n.Texto1 = row("Fecha") & " " & row("Campos") & "<br> Por: " & row("TotalImpuesto2") & " " & row("descripcion")
                        listaObservaciones.Add(n)
                    Next
                End If

                ' Inside this branch NumSerieLc was 0, so MuestraPagos was not set here. Blanking
                ' the condition text therefore depends on its value from before this method.
                If MuestraPagos = True Then
                    For Each campos As DatosListados In dlst
                        campos.Texto16 = "" 'Se quita la condicion
                    Next
                End If
            End If
        End If

        ' This loop runs after all header values are filled. Its labels go in fields that hold no
        ' header value, so the country code, the freight marker, PrefactAux, Km and "SIN DEFINIR"
        ' stay in Texto20 to Texto24, Texto32 to Texto34, Texto36 and Texto45.
        For Each cp As DatosListados In dlst
            ' Texto41 and Texto54 both translate "DNI", and Texto42 and Texto47 both translate
            ' "DOM.". Each row gets its own translation calls.
            cp.Texto49 = traducirTexto(bdConexion, "")
            cp.Texto50 = traducirTexto(bdConexion, "Gearbox")
            cp.Texto51 = traducirTexto(bdConexion, "Fabricante")
            cp.Texto52 = traducirTexto(bdConexion, "Motor")
            cp.Texto53 = traducirTexto(bdConexion, "Modelo")
            cp.Texto28 = traducirTexto(bdConexion, "Unidades de Entrada")
            cp.Texto29 = traducirTexto(bdConexion, "Seccion")
            cp.Texto44 = traducirTexto(bdConexion, "Telefono")
            cp.Texto54 = traducirTexto(bdConexion, "DNI")
            cp.Texto55 = traducirTexto(bdConexion, "SS")
            cp.Texto56 = traducirTexto(bdConexion, "Prefactura: ")
            cp.Texto57 = traducirTexto(bdConexion, "Km")
            cp.Texto58 = traducirTexto(bdConexion, "Estado")
            cp.Texto37 = traducirTexto(bdConexion, "Cliente")
            cp.Texto38 = traducirTexto(bdConexion, ": ")
            cp.Texto39 = traducirTexto(bdConexion, "Presupuesto")
            cp.Texto41 = traducirTexto(bdConexion, "DNI")
            cp.Texto42 = traducirTexto(bdConexion, "DOM.")
            cp.Texto43 = traducirTexto(bdConexion, "Tlfo. ")
            cp.Texto47 = traducirTexto(bdConexion, "DOM.")

        Next


'''''''''''''''''''''''''''''''''''''''''''''''''''SECCION DE MONTAJE DEL INFORME'''''''''''''''''''''''''''''''''''''''''''

        listaResultado = dlst
        ' Both lists are published only here, after every row is complete, so the report reads
        ' finished data.
        listaSubInforme = listaResultadoRV

    End Sub
End Class
