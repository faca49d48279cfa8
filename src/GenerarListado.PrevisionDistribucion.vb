' Builds a distribution-forecast listing for one sale or quote, and loads a vehicle's details into
' private fields. CrearListadoPrevisionDistribucion reads the line rows for NumeroVentaImprimir.
' For each line it asks CalcularTotalLinVenta for the price-type amounts and emits one
' DatosListados row per price type. It then reads the header's payment method, dates and remarks.
' Finally it stamps the remarks, the running total and the printer name onto every row and stores
' the list in the class's listaResultado. All queries go through the shared con connection, so it
' must be set before any of these methods runs.
Imports ConexionBD
Imports Utilidades
Partial Public Class GenerarListado
    Dim con As ConexionBD.ConexionBD
    ''' <summary>
    ''' Copied unchanged into Texto35 of every row produced by the listing.
    ''' </summary>
    Dim impresora As String
    ''' <summary>
    ''' Compared case-insensitively with "SI" to switch the invoice table from facturas_emitidas to
    ''' facturas_rectificativas.
    ''' </summary>
    Dim esRectificativa As String
    Dim facturaElectronica As Boolean
    ''' <summary>
    ''' When greater than zero, the listing keeps only lines whose codigoVendedor matches this
    ''' value; zero or negative means no vendor filter.
    ''' </summary>
    Friend codigoVendedor As Integer

    ''' <summary>
    ''' These vehicle fields are written only by CargarDatosVehiculo, and a lookup that finds no row
    ''' leaves their earlier values in place.
    ''' </summary>
    Private nombreVehiculo As String
    Private marca As String
    Private modelo As String
    Private matricula As String
    Private capacidadDepositoADamBlue2 As String
    Private anoFabricacion As String
    Private fechaDevehiculo As String
    Private tipoCombustible As String
    Private otroDatoVehiculo As String

    ''' <summary>
    ''' Returns True only when a vehicle row with the given code exists. NULL columns are stored as
    ''' empty strings, and the reader is closed whether or not a row was found.
    ''' </summary>
    Public Function CargarDatosVehiculo(ByVal codVehiculo As Integer) As Boolean
        Dim devuelve As Boolean = False
        Dim sql As String = "Select * from vehiculos where codigo=" & codVehiculo
        Dim reader As DataTableReader = con.ConsultaBD_DataTableReader(sql)
        If reader.Read Then
            devuelve = True
            nombreVehiculo = IIf(IsDBNull(reader("nombre")), "", reader("nombre"))
            marca = IIf(IsDBNull(reader("marca")), "", reader("marca"))
            modelo = IIf(IsDBNull(reader("modelo")), "", reader("modelo"))
            matricula = IIf(IsDBNull(reader("matricula")), "", reader("matricula"))
            capacidadDepositoADamBlue2 = IIf(IsDBNull(reader("capacidadDeposito")), "", reader("capacidadDeposito"))
            anoFabricacion = IIf(IsDBNull(reader("anoFabricacion")), "", reader("anoFabricacion"))
            fechaDevehiculo = IIf(IsDBNull(reader("fechaDeVehiculo")), "", reader("fechaDeVehiculo"))
            tipoCombustible = IIf(IsDBNull(reader("tipoCombustible")), "", reader("tipoCombustible"))
            otroDatoVehiculo = IIf(IsDBNull(reader("")), "", reader(""))
        End If
        reader.Close()
        Return devuelve
    End Function

    ''' <summary>
    ''' Merges two sources into one map from price-type name to amount. The first holds the extra
    ''' price types stored for the line in lineaventa_tipoPrecio; the second adds the line's own
    ''' base price under its own price type. Dictionary.Add throws if the same name comes back
    ''' twice, and a line with neither source yields an empty map.
    ''' </summary>
    Private Function CalcularTotalLinVenta(ByVal codigoLineaVenta As Integer) As Dictionary(Of String, Double)

        Dim nuevoDictionario As New Dictionary(Of String, Double)

        Dim sql As String = ""
        Dim consult As String = "SELECT tipoPrecio.tipoPrecio AS nombreTP, tipoPrecio.porcentaje AS porcentaje , lineaventa_tipoPrecio.total AS total FROM tipoPrecio,  lineaventa_tipoPrecio  WHERE tipoPrecio.codigo = lineaventa_tipoPrecio.codigoTipoPrecio AND lineaventa_tipoPrecio.codigoLineaVenta =" & codigoLineaVenta
        Dim reader As DataTableReader = con.ConsultaBD_DataTableReader(consult)
        While reader.Read
            nuevoDictionario.Add(reader("nombreTP"), reader("total"))
        End While
        reader.Close()

        consult = "SELECT tipoPrecio.tipoPrecio AS nombreTP, tipoPrecio.porcentaje AS porcentaje , lineaventa.precioBase AS total FROM tipoPrecio,  lineaventa WHERE tipoPrecio.codigo = lineaventa.codigoTipoPrecio AND lineaventa.codigo =" & codigoLineaVenta
        reader = con.ConsultaBD_DataTableReader(consult)
        While reader.Read
            nuevoDictionario.Add(reader("nombreTP"), reader("total"))
        End While
        reader.Close()

        Return nuevoDictionario
    End Function

    Public Sub CrearListadoPrevisionDistribucion()
        esOrdenTrabajo = True
        Dim normalPideDialogo As String = impresora

        Dim cashtext As Boolean = False
        Dim listaResultado As New List(Of DatosListados)

        Dim sql As String = ""
        Dim min_precio_unitario As Double = 0
        Dim total_precio_unitario As Double = 0
        Dim total_total As Double = 0
        Dim base As Double = 0
        Dim fecha As DateTime = Date.Now
        Dim observaciones As String = ""
        Dim tipoIva As String = ""
        Dim cantidadlinVenta As Double = 0
        Dim descripcionLinVenta As String = ""
        Dim formaPago As String = ""
        Dim codArticuloVenta As Long = 0
        Dim codLiniasVenta As Long = 0

        Dim fechaVenta As Date
        Dim fechaEmision As Date


        ' Quotes read from the presupuestos tables; when esPresupuesto is False, the ventas and
        ' lineaventa tables are used instead.
        Dim tablaCabeceraScript As String = "presupuestos"
        Dim tablaLineasScript As String = "lineapresupuesto"
        If Not esPresupuesto Then
            tablaCabeceraScript = "ventas"
            tablaLineasScript = "lineaventa"
        End If


        Dim tablaFacturas As String = "facturas_emitidas"
        If UCase(esRectificativa) = "SI" Then
            tablaFacturas = "facturas_rectificativas"
        End If

        facturaElectronica = EsFacturaElectronica(tablaCabeceraScript, NumeroVentaImprimir)
        Dim sqlVenta As String
        sqlVenta = "SELECT " & tablaLineasScript & ".*, " & tablaLineasScript & ".total as totalVenta,vendedores.nombre as nombreVendedor , " & tablaLineasScript & ".codigo as codVenta , clientes.telefono FROM vendedores,clientes," & tablaLineasScript & " WHERE " & tablaLineasScript & ".codigoVendedor = vendedores.codigo AND " & tablaLineasScript & ".codigoCliente = clientes.codigo AND " & tablaLineasScript & ".codigo = " & tablaLineasScript & ".codigo " & tablaLineasScript & "" & tablaLineasScript & "" & tablaLineasScript & ""
        If Not esPresupuesto Then
            sqlVenta = sqlVenta & ""
        End If
        sqlVenta = sqlVenta & "" & tablaLineasScript & "" & tablaLineasScript & "" & NumeroVentaImprimir
        ' A client id of -1 means no client filter. The shop filter is added only when a client
        ' filter is also present.
        If Me.con.idCliente > -1 Then
            sqlVenta = sqlVenta & " AND " & tablaLineasScript & ".codigoCliente = " & Me.con.idCliente
            If Me.con.tienda > -1 Then
                sqlVenta = sqlVenta & " AND " & tablaLineasScript & ".tienda = " & Me.con.tienda
            End If
        End If
        If codigoVendedor > 0 Then
            sqlVenta = sqlVenta & " AND " & tablaLineasScript & ".codigoVendedor = " & codigoVendedor
        End If
        Dim reader As DataTableReader = con.ConsultaBD_DataTableReader(sqlVenta)
        While reader.Read
            cantidadlinVenta = reader("cantidad")
            descripcionLinVenta = reader("descripcion")
            ' Null article or line codes fall back to 0.
            codArticuloVenta = IIf(IsDBNull(reader("codigoarticulo")), 0, reader("codigoarticulo"))
            codLiniasVenta = IIf(IsDBNull(reader("codigo")), 0, reader("codigo"))

            ' Each price type of the line becomes its own output row, so a line with three price
            ' types appears three times with the same quantity.
            Dim tipoPrecio As Dictionary(Of String, Double) = CalcularTotalLinVenta(reader("codigo"))
            Dim tipoPrecioMasPequeno As Double = 0
            For Each totalLinea As KeyValuePair(Of String, Double) In tipoPrecio
                Dim nombreTipoPrecio As String = totalLinea.Key
                Dim precioTipoPrecio As Double = totalLinea.Value
                ' Tracks the smallest positive price, since a value of 0 or below counts as unset
                ' and is replaced. Prices 12, 8 and 10 give 8, while prices 0 then 5 give 5.
                If tipoPrecioMasPequeno <= 0 Then tipoPrecioMasPequeno = precioTipoPrecio
                If precioTipoPrecio < tipoPrecioMasPequeno Then tipoPrecioMasPequeno = precioTipoPrecio
                Dim nuevoDatosListados As New DatosListados
                nuevoDatosListados.Texto1 = IIf(IsDBNull(reader("proveedor")), "", reader("proveedor"))
                nuevoDatosListados.Texto2 = descripcionLinVenta
                nuevoDatosListados.Numerico4 = cantidadlinVenta
                nuevoDatosListados.Numerico1 = precioTipoPrecio
                nuevoDatosListados.Texto3 = nombreTipoPrecio
                nuevoDatosListados.Numerico2 = cantidadlinVenta * precioTipoPrecio
                listaResultado.Add(nuevoDatosListados)
            Next
            ' Only the cheapest price times the quantity is added. With quantity 3 and a minimum
            ' of 8 the total grows by 24, and a line with no price types adds 0.
            total_precio_unitario = total_precio_unitario + tipoPrecioMasPequeno * cantidadlinVenta
        End While
        reader.Close()
        Dim observacionesVenta As String = ""

        ' The right join still returns the header when no emitted invoice exists for it, and
        ' COALESCE turns missing text columns into empty strings.
        sqlVenta = "SELECT COALESCE(" & tablaCabeceraScript & ".formaPago, '') as formaPago," & tablaCabeceraScript & ".fecha , " & tablaCabeceraScript & ".fechaEmision, COALESCE(" & tablaCabeceraScript & ".referencia, '') as referencia , COALESCE(" & tablaCabeceraScript & ".observaciones , '') as observaciones FROM facturas_emitidas right join " & tablaCabeceraScript & " on " & tablaCabeceraScript & ".codigo = facturas_emitidas.codigoVenta WHERE " & tablaCabeceraScript & ".codigo = " & NumeroVentaImprimir
        reader = con.ConsultaBD_DataTableReader(sqlVenta)

        If reader.Read Then
            formaPago = reader("formaPago")
            fechaVenta = reader("fecha")
            ' A missing emission date falls back to the current time.
            fechaEmision = IIf(IsDBNull(reader("fechaEmision")), Date.Now, reader("fechaEmision"))
            observacionesVenta = IIf(IsDBNull(reader("observaciones")), "", reader("observaciones"))
        End If
        reader.Close()

        ' Every row receives the same remarks text and the same total across all lines in
        ' Numerico3, and this happens only after all lines have been summed.
        For Each dato As DatosListados In listaResultado
            dato.Texto10 = "Observaciones de la venta: " & observacionesVenta
            dato.Numerico3 = total_precio_unitario
            dato.Texto35 = impresora
        Next
        ' The local list of the same name shadows the class member until here, where it replaces
        ' the class-level result.
        Me.listaResultado = listaResultado
    End Sub

End Class
