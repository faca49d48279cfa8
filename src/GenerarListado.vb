' Loads per-client document settings for a listing or ticket printer from the database into
' instance fields when the object is built. The constructor points the shared connection variables
' at the given connection and then calls CargarDatosEmpresa for header messages, ticket fonts,
' column titles, copies, decimals and budget observations. Unless the connection string contains
' one of two specific names, it then also looks up a data-protection header text and the TicketBAI
' activation flag. Each lookup reads only the first returned row and closes its reader before
' returning.
Imports System.Net.Mail
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Drawing.Printing
Imports ConexionBD.Conexion
Partial Public Class GenerarListado
    Dim bdConexion As ConexionBD.ConexionBD
    Dim mensaje_cabecera_presupuesto As String
    Dim mensaje_cabecera_presupuesto_cliente As String
    Dim mensaje_cabecera_presupuesto_cliente_tienda As String
    Dim TextoColumnaReferencia As String
    Dim FuenteFechaTicket As String
    Dim FuenteClienteTicket As String
    Dim FuenteEmpresaTicket As String
    Dim txtTituloColumnaCodigoComposicion As String
    Dim FuenteTotalesTicket As String
    Dim FuenteDescripTicket As String
    Dim Mostrar_cod_postal_ecoste As String
    Dim FuenteFiscalesEmpresa As String
    Dim FuenteFiscalesCliente As String
    Dim ColorFuenteEncabezado As String
    Dim FiscalesShowImpTipoCambio As String
    Dim ancho_prod As String
    Dim UsaColumnaReferenciaNormal As Boolean = False
    Dim usa_desgloce_iva_venta As Boolean
    Dim txtObservacionesPresupuesto As String = ""
    Dim copiasTicketven As Integer
    Dim tamano_columna_cantidad As Integer = 3
    Dim _mostrarVideoRecogida As Boolean = False
    Public codCliente As Long = -1
    Public esDevolucionProductos As Boolean = False
    Public listaResultado As List(Of DatosListados)
    Public listaSubInforme As List(Of DatosListados)
    Public listaObservaciones As New List(Of DatosListados)
    Public TieneIRPF As Boolean = False
    Public NumeroAbonoImprimir As Long = -1
    Public NumeroVentaImprimir As Long = -1
    Public esPresupuesto As Boolean = True
    Public MuestraPagos As Boolean = False
    Friend nombreUsuario As String
    Friend fechaDesde As Date
    Friend tipoCierre As Integer
    Friend columnas_impresion_tpv As Integer = 1
    Friend decimales_precio_articulo_tpv As Integer = 1
    Friend idPuntoVenta As Integer = -1
    Friend PVContadoInfAux As Integer = -1
    Friend PVImporteInfAux As Integer = -1
    Public esOrdenTrabajo As Boolean = False
    Public esRecogida As Boolean = False
    Dim TextoProteccionDatos As String = ""
    Dim tituloTotalIva As String
    Dim tituloTotalRecargo As String
    Dim tituloTotalIRPF As String
    Dim TextoTipoExportaIva As String
    Dim RutaCartaPorteWhatsapp As String
    Dim RutaDocFacturaPdfWhatsapp As String
    Dim RutaDocDevolPdfWhatsapp As String
    Dim TelefonoCliente As String = ""
    Dim KmsPortes As String
    Dim ImporteKmsPortes As String
    Public TicketbaiActivado As Boolean = False
    Public esTipoBoleta As Boolean = False
    Public MuestraProteccionDatos As Boolean = False
    Friend MovAlmacen As Long
    Friend CantidadDescontarEmbarazada As Double
    Friend textoObservaciones As String
    Friend coeficienteIrpfEmbarazada As Double
    Public esAbonoTicket As Boolean = False

    ''' <summary>
    ''' Settings load first, so the fields CargarDatosEmpresa fills are ready before the optional
    ''' data-protection and TicketBAI lookups run; the extra assignments make every connection
    ''' variable refer to the same _bd object.
    ''' </summary>
    Public Sub New(_bd As ConexionBD.ConexionBD)
        bdConexion = _bd
        bd = _bd : cn = _bd : conexion = _bd : con = _bd
        DatosConexion = _bd : miconexion = _bd : gestorBD = _bd
        ' LCase makes the match case-insensitive. When either name is found, the block at 81 is
        ' skipped, so MuestraProteccionDatos, TicketbaiActivado and TextoProteccionDatos keep
        ' their declared defaults (False, False, "").
        If LCase(bdConexion.conexion.ConnectionString).Contains("clientenorte") Or LCase(bdConexion.conexion.ConnectionString).Contains("clientesur") Then
            _mostrarVideoRecogida = True
        End If
        Call CargarDatosEmpresa()
        If _mostrarVideoRecogida = False Then
            If MostarTextoProteccionDatos() Then
                Dim txtProteccionDatos As String = ObtenerTextoProteccionDatos()
                ' A matching RGPD row whose text is empty or null still leaves
                ' MuestraProteccionDatos False, because the text must have at least one character.
                If txtProteccionDatos.Length > 0 Then
                    TextoProteccionDatos = txtProteccionDatos
                    MuestraProteccionDatos = True
                End If
            End If
            Call TieneActivadoTicketbai(bdConexion)
        End If
    End Sub


    ''' <summary>
    ''' Sets TicketbaiActivado from the activado column of the first ticketbai_config row. When the
    ''' table has no rows, it stores False and inserts a row with activado 0, so later calls find a
    ''' row instead of inserting again.
    ''' </summary>
    Public Sub TieneActivadoTicketbai(bd As ConexionBD.ConexionBD)
        Dim dtrAux As DataTableReader
        dtrAux = bd.ConsultaBD_DataTableReader("select * from ticketbai_config")
        If dtrAux.Read = True Then
            If dtrAux("activado") = True Then
                TicketbaiActivado = True
            Else
                TicketbaiActivado = False
            End If
        Else
            TicketbaiActivado = False
            bd.GrabacionBD("insert into ticketbai_config(activado)values(0)")
        End If
        dtrAux.Close()
    End Sub

    ''' <summary>
    ''' Returns True when at least one RGPD_informacion_base row has camposolo 'FT' or null. The
    ''' WHERE clause matches the one in ObtenerTextoProteccionDatos, so the constructor only asks
    ''' for the text when such a row exists.
    ''' </summary>
    Public Function MostarTextoProteccionDatos() As Boolean
        Dim resultado As Boolean = False
        Dim consulta As String = "SELECT top 1 * FROM RGPD_informacion_base where camposolo ='FT' or camposolo is null"
        Dim dt As DataTableReader = bdConexion.ConsultaBD_DataTableReader(consulta)
        If dt.Read Then
            resultado = True
        End If
        dt.Close()
        Return resultado
    End Function
    Public Function ObtenerTextoProteccionDatos() As String
        Dim texto As String = ""
        Dim consulta As String = "SELECT top 1 tex_info_cabecera FROM RGPD_informacion_base where camposolo ='FT' or camposolo is null"
        Dim dt As DataTableReader = bdConexion.ConsultaBD_DataTableReader(consulta)
        If dt.Read Then
            ' A null tex_info_cabecera becomes "", which the constructor's Length check treats as
            ' no text.
            texto = IIf(IsDBNull(dt.Item("tex_info_cabecera")), "", dt.Item("tex_info_cabecera"))
        End If
        dt.Close()
        Return texto
    End Function


    ''' <summary>
    ''' Reads only the first configuration_documentos row. The tienda filter is added only inside
    ''' the client filter, so with idCliente 5 and tienda 2 the query becomes "... where
    ''' id_cliente=5 and tienda=2". With idCliente -1 there is no filter, and the table's first row
    ''' is used whatever tienda holds.
    ''' </summary>
    Private Sub CargarDatosEmpresa()
        Dim sqlSelect As String = "select * from configuracion_documentos"
        If bdConexion.idCliente > -1 Then
            sqlSelect = sqlSelect & " where id_cliente=" & CStr(bdConexion.idCliente)
            If bdConexion.tienda > -1 Then
                sqlSelect = sqlSelect & " and tienda=" & CStr(bdConexion.tienda)
            End If
        End If
        Dim dtrAux As DataTableReader = bdConexion.ConsultaBD_DataTableReader(sqlSelect)
        ' With no matching row, every field keeps its declared default: tamano_columna_cantidad 3,
        ' columnas_impresion_tpv 1, decimales_precio_articulo_tpv 1 and UsaColumnaReferenciaNormal
        ' False. Fields without an initializer stay Nothing.
        If dtrAux.Read = True Then
            ' IIf evaluates both branches. Each null column is replaced by the default shown: ""
            ' for most text, "Num.Fab." for the composition code title, "Black" for header colour,
            ' "Ref." for the reference column and 1 for copies, decimals and print columns.
            mensaje_cabecera_presupuesto = IIf(IsDBNull(dtrAux.Item("mensaje_cabecera_presupuesto")), "", dtrAux.Item("mensaje_cabecera_presupuesto"))
            mensaje_cabecera_presupuesto_cliente = IIf(IsDBNull(dtrAux.Item("mensaje_cabecera_presupuesto_cliente")), "", dtrAux.Item("mensaje_cabecera_presupuesto_cliente"))
            mensaje_cabecera_presupuesto_cliente_tienda = IIf(IsDBNull(dtrAux.Item("mensaje_cabecera_presupuesto_cliente_tienda")), "", dtrAux.Item("mensaje_cabecera_presupuesto_cliente_tienda"))
            txtTituloColumnaCodigoComposicion = IIf(IsDBNull(dtrAux.Item("titulo_columna_codigo_composicion")), "Num.Fab.", dtrAux.Item("titulo_columna_codigo_composicion"))
            FuenteFechaTicket = IIf(IsDBNull(dtrAux.Item("fuente_imp_tpv_fecha")), "", dtrAux.Item("fuente_imp_tpv_fecha"))
            FuenteClienteTicket = IIf(IsDBNull(dtrAux.Item("fuente_imp_tpv_cliente")), "", dtrAux.Item("fuente_imp_tpv_cliente"))
            FuenteEmpresaTicket = IIf(IsDBNull(dtrAux.Item("fuente_imp_tpv_empresa")), "", dtrAux.Item("fuente_imp_tpv_empresa"))
            FuenteDescripTicket = IIf(IsDBNull(dtrAux.Item("fuente_imp_tpv_descripcion")), "", dtrAux.Item("fuente_imp_tpv_descripcion"))
            FuenteTotalesTicket = IIf(IsDBNull(dtrAux.Item("fuente_imp_tpv_total")), "", dtrAux.Item("fuente_imp_tpv_total"))
            Mostrar_cod_postal_ecoste = IIf(IsDBNull(dtrAux.Item("visualizar_cod_postal_eco")), "", dtrAux.Item("visualizar_cod_postal_eco"))
            FuenteFiscalesEmpresa = IIf(IsDBNull(dtrAux.Item("fuente_fiscales_empresa")), "", dtrAux.Item("fuente_fiscales_empresa"))
            FuenteFiscalesCliente = IIf(IsDBNull(dtrAux.Item("fuente_fiscales_cliente")), "", dtrAux.Item("fuente_fiscales_cliente"))
            ColorFuenteEncabezado = IIf(IsDBNull(dtrAux.Item("color_fuente_encabezado")), "Black", dtrAux.Item("color_fuente_encabezado"))
            copiasTicketven = IIf(IsDBNull(dtrAux.Item("copias_ticket_ven")), 1, dtrAux.Item("copias_ticket_ven"))
            TextoColumnaReferencia = IIf(IsDBNull(dtrAux.Item("texto_columna_referencia")), "Ref.", dtrAux.Item("texto_columna_referencia"))
            usa_desgloce_iva_venta = dtrAux.Item("usa_desgloce_iva_venta")
            decimales_precio_articulo_tpv = IIf(IsDBNull(dtrAux.Item("decimales_precio_articulo_tpv")), 1, dtrAux.Item("decimales_precio_articulo_tpv"))
            columnas_impresion_tpv = IIf(IsDBNull(dtrAux.Item("columnas_impresion_tpv")), 1, dtrAux.Item("columnas_impresion_tpv"))
            FiscalesShowImpTipoCambio = IIf(IsDBNull(dtrAux.Item("fiscales_show_imp_tipo_cambio")), "", dtrAux.Item("fiscales_show_imp_tipo_cambio"))
            UsaColumnaReferenciaNormal = dtrAux.Item("usa_columna_referencia")
            tamano_columna_cantidad = dtrAux.Item("tamano_columna_cantidad")
            ancho_prod = IIf(IsDBNull(dtrAux.Item("ancho_producto")), "", dtrAux.Item("ancho_producto"))
        End If
        dtrAux.Close()
        ' A stored size of 2 is raised to 3, so a row holding 2 gives the same column size as the
        ' default. Other values, including ones below 2, pass through unchanged.
        If tamano_columna_cantidad = 2 Then
            tamano_columna_cantidad = 3
        End If
        ' Reset to "" so a query that returns no row leaves empty observations rather than a
        ' previous value.
        txtObservacionesPresupuesto = ""
        ' The filter is built the same way as the one for configuracion_documentos, but this
        ' table's client column is named idcliente, without an underscore.
        sqlSelect = "select Observaciones from presupuesto_config "
        If bdConexion.idCliente > -1 Then
            sqlSelect = sqlSelect & " where idcliente=" & CStr(bdConexion.idCliente)
            If bdConexion.tienda > -1 Then
                sqlSelect = sqlSelect & " and tienda=" & CStr(bdConexion.tienda)
            End If
        End If
        dtrAux = bdConexion.ConsultaBD_DataTableReader(sqlSelect)
        If dtrAux.Read = True Then
            ' Only the first matching row's Observaciones is kept.
            txtObservacionesPresupuesto = dtrAux.Item("Observaciones")
        End If
        dtrAux.Close()
    End Sub
End Class
