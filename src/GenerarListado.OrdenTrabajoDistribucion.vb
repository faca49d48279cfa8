' Builds the rows of a distribution work-order listing, or the quote variant when esPresupuesto is
' set, for sale NumeroVentaImprimir and stores them in listaResultado. Three queries run in order
' through conexion. The sale lines give a summed base amount and series values, the sale header
' gives a starting series and a date range, and a store query yields one listing row per record.
' Each row copies the totals from the first two passes, and the same loop writes an adjusted
' amount back through Update_BD_Local.
Partial Public Class GenerarListado

    Private baseDatos As String
    Private modoImpresion As String
    Private ventaExiste As Boolean

#Region "ImprimirOrdenTrabajoDistribucion"

    ''' <summary>
    ''' When idTienda is above 0, it and idEmpleado filter the lines query, and idTienda is appended
    ''' to the third query. idEmpleado is appended to the header query in every case.
    ''' </summary>
    Friend idTienda As Integer
    Friend idEmpleado As Integer

    Public Sub CrearListadoOrdenTrabajoDistribucion()
        esOrdenTrabajo = True

        Dim BBDD As String = baseDatos

        Dim BBDD_Local As Boolean = False

        Dim lista As New List(Of DatosListados)

        Dim grupo As String = ""

        Dim n1 As Double = 0
        Dim n2 As Double = 0
        Dim n3 As Double = 0
        Dim n4 As Double = 0

        Dim Fech As Date = Date.Now

        Dim Texto1 As String = ""
        Dim Texto2 As String = ""

        Dim BaseImponible As Double = 0
        Dim Serie As String = ""
        Dim DesdeSerie As String = ""

        Dim SerieHastaNumero As Long = 0

        Dim SerieDesdeNumero As Long = 0

        Dim DesdeFecha As Date
        Dim HastaFecha As Date

        Dim tabla As String = "VentasClientesOTDistri"
        Dim tabla2 As String = "LineasVentasClientesOTDistri"

        ' The quote tables replace the work-order tables, and every query string below is built
        ' from these two names.
        If esPresupuesto Then
            tabla = "VentasClientesPreDistri"
            tabla2 = "LineasVentasClientesPreDistri"
        End If

        Dim tablaFinal As String = "FinalClientesOT"
        If UCase(modoImpresion) = "" Then tablaFinal = ""

        ' The result is kept in a class-level field, so it outlasts this call.
        ventaExiste = ExisteVenta(tabla, NumeroVentaImprimir)

        Dim sSQL1 As String = "" & tabla2 & "" & tabla2 & "" & tabla2 & "" & tabla2 & "" & tabla2 & "" & tabla2 & "" & tabla2 & "" & tabla2 & "" & tabla2 & "" & tabla2 & "" & tabla2 & ""
        If Not esPresupuesto Then sSQL1 &= ""
        sSQL1 = sSQL1 & "" & tabla2 & "" & tabla2 & "" & NumeroVentaImprimir

        ' The client filter applies only when conexion.idCliente is above -1, and the store filter
        ' only inside it.
        If conexion.idCliente > -1 Then
            sSQL1 = sSQL1 & "" & tabla2 & "" & conexion.idCliente
            If conexion.tienda > -1 Then sSQL1 = sSQL1 & "" & tabla2 & "" & conexion.tienda
        End If

        If idTienda > 0 Then
            sSQL1 = sSQL1 & "" & tabla2 & "" & idTienda
            sSQL1 = sSQL1 & "" & tabla2 & "" & idEmpleado
        End If

        Dim rsListado As DataTableReader = conexion.ConsultaBD_DataTableReader(sSQL1)
        ' Each line adds to BaseImponible, while Serie and both series numbers keep only the last
        ' line's values. A null number becomes 0, and with no lines BaseImponible stays 0.
        Do While rsListado.Read()
            BaseImponible = BaseImponible + rsListado("")
            Serie = rsListado("")
            SerieHastaNumero = IIf(IsDBNull(rsListado("")), 0, rsListado(""))
            SerieDesdeNumero = IIf(IsDBNull(rsListado("")), 0, rsListado(""))
        Loop
        rsListado.Close()

        sSQL1 = "" & tabla & "" & tabla & "" & tabla & "" & tabla & "" & tabla & "" & tabla & "" & tabla & "" & tabla & "" & NumeroVentaImprimir
        sSQL1 = sSQL1 & "" & tabla & "" & idEmpleado

        rsListado = conexion.ConsultaBD_DataTableReader(sSQL1)
        ' Only the first header row is read. With none, DesdeSerie stays empty and DesdeFecha
        ' keeps its default. A null end date falls back to now.
        If rsListado.Read() Then
            DesdeSerie = rsListado("")
            DesdeFecha = rsListado("")
            HastaFecha = IIf(IsDBNull(rsListado("")), Date.Now, rsListado(""))
        End If
        rsListado.Close()

        sSQL1 = "" & idTienda

        rsListado = conexion.ConsultaBD_DataTableReader(sSQL1)
        Do While rsListado.Read()
            Dim datos As New DatosListados
            datos.Numerico1 = NumeroVentaImprimir
            datos.Texto18 = rsListado("")
            datos.Texto19 = rsListado("")
            datos.Numerico3 = rsListado("")
            datos.Numerico2 = BaseImponible
            ' A column of the row is scaled by the base: 0.25 × 400 = 100.
            datos.Numerico4 = rsListado("") * BaseImponible
            datos.Texto22 = ""
            datos.Texto21 = Serie
            datos.Texto8 = DesdeSerie
            datos.Numerico5 = SerieHastaNumero
            datos.Numerico6 = SerieDesdeNumero
            datos.Fecha1 = DesdeFecha
            datos.Texto23 = Format(HastaFecha, "")

            Dim descripcion As String = IIf(IsDBNull(rsListado("")), "", rsListado("")) & "" & IIf(IsDBNull(rsListado("")), "", rsListado("")) & "" & IIf(IsDBNull(rsListado("")), "", rsListado(""))
            Dim importe As Double = rsListado("")

            ' Stores importe minus that share, so 150 − 0.25 × 400 = 50, keyed by a column of the
            ' row.
            conexion.Update_BD_Local("", "" & (importe - rsListado("") * BaseImponible) & "", "" & rsListado(""))

            lista.Add(datos)
        Loop
        rsListado.Close()

        ' This replaces listaResultado entirely. No rows gives an empty list, not Nothing.
        listaResultado = lista

    End Sub

#End Region


End Class
