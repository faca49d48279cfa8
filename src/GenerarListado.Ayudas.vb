''' <summary>
''' Checks and steps that the report builders call by name. Each check reads the document's row of
''' the table it is given; with no row, or a table the server refuses, the answer is False.
''' </summary>
Partial Public Class GenerarListado

    ''' <summary>
    ''' Hidden-string decoder of the delivery-note builder. The encoded table is not part of this
    ''' project: every code gives an empty string.
    ''' </summary>
    Private Function tradHT(codigo As Integer) As String
        Return ""
    End Function

    ''' <summary>The first column of the first row, or Nothing with no row or a null value.</summary>
    Private Function PrimerValor(sql As String, ParamArray valores() As Object) As Object
        Dim tabla As DataTable = bdConexion.ConsultaBD_DataTable(sql, valores)
        If tabla.Rows.Count = 0 OrElse IsDBNull(tabla.Rows(0)(0)) Then Return Nothing
        Return tabla.Rows(0)(0)
    End Function

    ''' <summary>True when the first column of the first row holds a true or non-zero value.</summary>
    Private Function Indicador(sql As String, ParamArray valores() As Object) As Boolean
        Dim valor As Object = PrimerValor(sql, valores)
        Return valor IsNot Nothing AndAlso CDbl(valor) <> 0
    End Function

    ''' <summary>Whether the sale was issued as a reduced (simplified) invoice.</summary>
    Private Function BuscarFacturaReducidaPorVenta(tabla As String, numVenta As Long) As Boolean
        Return Indicador("SELECT FacturaReducida FROM " & tabla & " WHERE Venta = @p0", numVenta)
    End Function

    ''' <summary>Reads the general setting of that name from tbConfiguraciones.</summary>
    Private Function CargarConfiguracionGeneral(nombre As String, numero As Long) As Boolean
        Return Indicador("SELECT " & nombre & " FROM tbConfiguraciones")
    End Function

    ''' <summary>Whether a payment of the document is recorded in Pagos.</summary>
    Private Function ComprobarPagado(campo As String, numero As Long) As Boolean
        Return Indicador("SELECT COUNT(*) FROM Pagos WHERE Id_Documento = @p0", numero)
    End Function

    ''' <summary>Whether the sale carries an equivalence surcharge.</summary>
    Private Function CompruebaRecargoEquivalencia(tabla As String, numVenta As Long) As Boolean
        Return Indicador("SELECT SUM(RecargoEquivalencia) FROM " & tabla & " WHERE NumeroVenta = @p0", numVenta)
    End Function

    ''' <summary>Whether the lines of the boleta are linked to an invoice.</summary>
    Private Function ComprobarEnlace(campo As String, numVenta As Long) As Boolean
        Return Indicador("SELECT COUNT(*) FROM " & BaseDatosECI.nombreTabla & " WHERE Numero_FL = @p0 AND Numero_Factura <> 0", numVenta)
    End Function

    ''' <summary>Whether the document was issued as an electronic invoice.</summary>
    Private Function EsFacturaElectronica(tabla As String, numero As Long) As Boolean
        Return Indicador("SELECT facturaElectronica FROM " & tabla & " WHERE codigo = @p0", numero)
    End Function

    ''' <summary>The company that issued the document.</summary>
    Private Function FuncionEmpresa(tabla As String, numero As Long) As String
        Return If(PrimerValor("SELECT Empresa FROM " & tabla & " WHERE Numero = @p0", numero), "")
    End Function

    ''' <summary>Whether the document's customer is a company.</summary>
    Private Function FuncionEsEmpresa(tabla As String, numero As Long) As Boolean
        Return Indicador("SELECT EsEmpresa FROM " & tabla & " WHERE Numero = @p0", numero)
    End Function

    ''' <summary>Whether the document rectifies an earlier invoice.</summary>
    Private Function ComprobarFacturaRectificativa(tabla As String, numero As Long) As Boolean
        Return Indicador("SELECT numeroFacturaRectificada FROM " & tabla & " WHERE numeroDocumento = @p0", numero)
    End Function

    ''' <summary>Whether the document prints the company's default footer.</summary>
    Private Function LeerValoresDefectoEmpresa(tabla As String, numero As Long) As Boolean
        Return Indicador("SELECT Pie FROM " & tabla & " WHERE Numero = @p0", numero)
    End Function

    ''' <summary>Closes the connection; the next statement opens it again.</summary>
    Private Sub cerrarConexion()
        bdConexion.conexion.Close()
    End Sub

    ''' <summary>The invoice messages are printed once, then cleared.</summary>
    Private Sub quitarMensaje()
        MensajeFactura = ""
        MensajeFactura2 = ""
    End Sub

    ''' <summary>
    ''' Drops the vehicle data loaded for this sale, so that the next document does not show it.
    ''' </summary>
    Private Sub deshacerVenta()
        nombreVehiculo = "" : marca = "" : modelo = "" : matricula = ""
        marca_v = "" : modelov = "" : modelo_coche = "" : chasis = ""
    End Sub

    ''' <summary>Adds the customer's name, tax id and address of the ticket to the remarks.</summary>
    Private Sub CrearListadoClienteDatos()
        Dim datos As DataTable = bdConexion.ConsultaBD_DataTable("SELECT C.nombreCliente, C.cifCliente, C.direccionCliente FROM " &
            NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS & " C INNER JOIN " & NOMBRETABLA_CABECERACAJA &
            " D ON C.idCliente = D.idCliente WHERE D.numeroDocumento = @p0", NumeroVentaImprimir)
        For Each fila As DataRow In datos.Rows
            For Each valor As Object In fila.ItemArray
                If Not IsDBNull(valor) Then listaObservaciones.Add(New DatosListados With {.Texto1 = valor})
            Next
        Next
    End Sub

    ''' <summary>Adds the closing thanks to the remarks.</summary>
    Private Sub CrearListadoClienteDespedida()
        listaObservaciones.Add(New DatosListados With {.Texto2 = traducirTexto(conexion, "GRACIAS POR SU VISITA")})
    End Sub

    ''' <summary>Starts the remarks with the sale's own notes.</summary>
    Private Sub crearListadosTableroIdeograma()
        ObtenerObservacionesVenta()
    End Sub
    ''' <summary>Overload of the labels in the voucher builder: a hidden-string decoder, empty here.</summary>
    Private Function traducirTexto(documento As Integer, codigo As Integer) As String
        Return ""
    End Function

    ''' <summary>Whether the document has a row in that table.</summary>
    Private Function ExisteVenta(tabla As String, numero As Long) As Boolean
        Return Indicador("SELECT COUNT(*) FROM " & tabla & " WHERE NumeroVenta = @p0", numero)
    End Function

    ''' <summary>The payment method of the document.</summary>
    Private Function obtenerFormaPago(tabla As String, numero As Long) As String
        Return If(PrimerValor("SELECT FormaPago FROM " & tabla & " WHERE Numero = @p0", numero), "")
    End Function

    ''' <summary>Whether the document carries an IRPF withholding.</summary>
    Private Function comprobarOperacionIRPF(tabla As String, numero As Long) As Boolean
        Return Indicador("SELECT IRPF FROM " & tabla & " WHERE Numero = @p0", numero)
    End Function

    ''' <summary>Whether the document's prices include VAT.</summary>
    Private Function ComprobarIvaIncluido(tabla As String, numero As Long) As Boolean
        Return Indicador("SELECT IvaIncluido FROM " & tabla & " WHERE Numero = @p0", numero)
    End Function

    ''' <summary>Whether the customer of the delivery note gets the VAT broken down.</summary>
    Private Function obtenerClienteDesgloseIVA(tabla As String, numVenta As Long) As Boolean
        Return Indicador("SELECT desgloseIVA FROM " & tabla & " WHERE idVenta = @p0", numVenta)
    End Function

    ''' <summary>Whether the document number, as written, starts with a zero.</summary>
    Private Function comprobarEmpezadoPorNumCero(prefijo As String, numero As Long) As Boolean
        Return (prefijo & numero).Trim().StartsWith("0")
    End Function

    ''' <summary>The document's fingerprint: the SHA-256 of its number, in hexadecimal.</summary>
    Private Function generarHuella(numero As Object) As String
        Using sha As System.Security.Cryptography.SHA256 = System.Security.Cryptography.SHA256.Create()
            Dim hash As Byte() = sha.ComputeHash(System.Text.Encoding.UTF8.GetBytes(CStr(numero)))
            Return BitConverter.ToString(hash).Replace("-", "")
        End Using
    End Function

    ''' <summary>Adds each product of the voucher's sale to the remarks: units and article.</summary>
    Private Sub agregarProductosLote()
        Dim datos As DataTable = bdConexion.ConsultaBD_DataTable("SELECT Cantidad, CodigoArticulo FROM " &
            ClaseGeneral.tablas.LineasVentas & " WHERE Venta = @p0", NumeroVentaImprimir)
        For Each fila As DataRow In datos.Rows
            listaObservaciones.Add(New DatosListados With {.Texto1 = fila("Cantidad") & " x " & fila("CodigoArticulo")})
        Next
    End Sub

    ''' <summary>Creates the translations table that the labels are written to, when it is missing.</summary>
    Private Sub VerificarCambiosEsquemaTablas()
        bdConexion.GrabacionBD("CREATE TABLE IF NOT EXISTS tbTraducciones (IdTraduccion INT PRIMARY KEY, Original VARCHAR(255), Traduccion VARCHAR(255))")
    End Sub
End Class
