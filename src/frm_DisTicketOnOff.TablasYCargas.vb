''' <summary>
''' The vocabulary of this designer's tables (ParametrosPV, ConfiguracionPV, LogoPV, LogoPVParametros,
''' ConfiguracionLocal), its shared values, and the loaders that the form calls by name.
''' </summary>
Partial Public Class frm_DisTicketOnOff

    ''' <summary>
    ''' lanzarPrincipal assigns bd to both of these, as well as to objConexionBD.
    ''' </summary>
    Private CONTA, cn As ConexionBD.ConexionBD
    Private c_imp As Imprimir
    ''' <summary>
    ''' Stays at 2 unless CargarComponentes finds a non-null NumDecimales in the first row of
    ''' ConfiguracionLocal.
    ''' </summary>
    Private numDecimales As Integer = 2
    ''' <summary>
    ''' Stays "" when ImpresoraTerminal.Impresora returns no ticket printer for this terminal.
    ''' </summary>
    Private nombreImpresora As String = ""
    Private ipImpresora As String = ""
    Private puertoImpresora As String = ""
    Private nombreImagen As String = ""
    Private nuevoDestino As String = ""
    Private cargandoDiseno As Boolean
    Private fuentePrecioUnitario As Boolean
    Private DatosEmpresaBooleans As Boolean
    ''' <summary>
    ''' Ends in a backslash, so a file name can be appended directly. For example, a startup path of
    ''' "C:\App" gives "C:\App\LogosServidor\".
    ''' </summary>
    Private ReadOnly rutaRedirigirImagen As String = Application.StartupPath & "\LogosServidor\"

    Private Const letraUnidadServidor As String = "C"
    Private Const rutaImagenDejarLogoPV As String = "\Logos\"
    ''' <summary>Marks a centred line inside its list entry.</summary>
    Private Const strCentrado As String = "<C>"
    ''' <summary>Name of the preview boxes, txtLinea_1 to txtLinea_8.</summary>
    Private Const cCabeceraAccion As String = "txtLinea_"
    Private Const strTabla_DisTicket As String = "configdisticket"
    Private Const aviso As String = "Diseño de ticket"
    Private Const AVISO_GUARDAR_DISIGN As String = "Se ha guardado el diseño del ticket."

    ' The design saved by "Guardar Diseño": the header lines in the first columns, then the texts and switches.
    Private Const TABLA_CONFIGURACION_PV As String = "ParametrosPV"
    Private Const SELECT_TODOS_PARAMETROS_PV As String = "SELECT * FROM ParametrosPV"
    Private Const p_NOMBRETICKET As String = "NombreTicket"
    Private Const p_CAMPANOMBREEMPLEADO As String = "NombreEmpleado"
    Private Const p_CAMPANOMBRECLIENTE As String = "NombreCliente"
    Private Const p_DNI As String = "DNI"
    Private Const p_TELEFONO As String = "Telefono"
    Private Const p_CAMPANOMBREDIRECCIONENVIO As String = "DireccionEnvio"
    Private Const p_VISUALIZARPVPUNITARIO As String = "VerPrecioUnitario"
    Private Const p_VISUALIZARTOTALEMLETRAS As String = "VerTotalEnLetras"
    Private Const p_CAMPAFORMAPAGO As String = "FormaPago"
    Private Const p_IMPUESTOSINCLUIDOS As String = "ImpuestosIncluidos"
    Private Const p_GRACIAS As String = "Gracias"
    Private Const p_COMENTARIOFINAL As String = "ComentarioFinal"
    Private Const p_VISUALIZARUDS As String = "Uds"
    Private Const p_VISUALIZARDESCRIPCION As String = "Descripcion"
    Private Const p_VISUALIZARPUNIT As String = "PUnit"
    Private Const p_VISUALIZARTOTAL As String = "Total"
    Private Const p_VISUALIZARTOTALFINAL As String = "TotalFinal"
    Private Const p_VISUALIZARENTREGA As String = "Entrega"
    Private Const p_VISUALIZARCAMBIO As String = "Cambio"
    Private Const p_VISUALIZARNOMIMPUESTO As String = "NombreImpuesto"
    Private Const p_VISUALIZARBASE As String = "Base"
    Private Const p_VISUALIZARCUOTA As String = "Cuota"
    Private Const p_VISUALIZARNUMEROLINEAS As String = "NumeroLineas"
    Private Const p_NEGRITA As String = "Negrita"
    Private Const p_VISUALIZARDESGLOSEIVACOMPLETO As String = "VerDesglose"
    Private Const p_VISUALIZARSUBTOTALIVA As String = "VerSubTotal"
    Private Const p_VISUALIZARCODIGOBARRAS As String = "VerCodigoBarrasDescripcion"
    Private Const p_VISUALIZARDESCRIPCIONVARIASLINEAS As String = "VerVariasLineasDescripcion"
    Private Const p_VISUALIZARPOBLACION As String = "Poblacion"
    ' The latest saved design becomes the ticket design that Imprimir prints.
    Private Const CONSULTA_BORRA_DISENO_IMPRESION_PV As String = "DELETE FROM tbDiseñoTicket"
    ''' <summary>
    ''' Run right after the DELETE above, this leaves tbDiseñoTicket holding only the copied rows.
    ''' Rows whose CamposTickets is null are skipped, and NumLinea is copied as is, so the line
    ''' order carries over.
    ''' </summary>
    Private Const CONSULTA_INSERTA_DISENO_IMPRESION_PV As String = "INSERT INTO tbDiseñoTicket (NumLinea, CamposTickets) SELECT NumLinea, CamposTickets FROM UltimoDisenoPV WHERE CamposTickets IS NOT NULL"

    ' Key and value settings of the point of sale.
    Private Const CONFIGURACION_LOCAL_PV As String = "ConfiguracionPV"
    ''' <summary>
    ''' Holds only the table name, the same text as CONFIGURACION_LOCAL_PV, so a delete built from
    ''' it needs WHERE, p_CLAVE, IGUAL and a key appended.
    ''' </summary>
    Private Const BORRAR_CONFIGURACION_LOCAL_PV As String = "ConfiguracionPV"
    Private Const WHERE As String = "WHERE "
    Private Const p_CLAVE As String = "Clave"
    Private Const IGUAL As String = " = "
    Private Const punto_coma As String = ";"
    Private Const comillas As String = "'"
    ''' <summary>
    ''' These keys already include their single quotes. For example, WHERE &amp; p_CLAVE &amp; IGUAL
    ''' &amp; NUMERO_CODPV_PROTEGIDA gives "WHERE Clave = 'PROTECCION_DATOS'".
    ''' </summary>
    Private Const NUMERO_CODPV_PROTEGIDA As String = "'PROTECCION_DATOS'"
    Private Const VISUALIZAR_QR As String = "'VISUALIZAR_QR'"
    Private Const valor_CodigoBarras As String = "'CODIGO_BARRAS'"
    Private Const VALOR_SI As String = "SI"
    Private Const VALOR_NO As String = "NO"
    ''' <summary>
    ''' Only the column and value part of an insert is held here, with 'SI' fixed, so the "INSERT
    ''' INTO " and table prefix must be added in front.
    ''' </summary>
    Private Const INSERT_PARAMETROS_VALORES_PREEDITADOS As String = "(Clave, Valor) VALUES ('PROTECCION_DATOS', 'SI')"
    Private Const INSERT_PARAMETROS_VISUALIZAR_QR As String = "(Clave, Valor) VALUES ('VISUALIZAR_QR', 'SI')"
    ''' <summary>
    ''' Ends with an open quote, so the caller appends the value and comillas. For example, "3"
    ''' gives "Valor = '3'". The insert on the next lines also needs the closing quote and
    ''' PARENTESIS_CIERRE.
    ''' </summary>
    Private Const SET_CODIGO_BARRAS As String = "Valor = '"
    Private Const CONSULTA_BUSCAR_LINEAS_CODIGO_BARRAS As String = "SELECT Valor FROM ConfiguracionPV WHERE Clave = 'CODIGO_BARRAS'"
    Private Const CONSULTA_INSERTAR_LINEAS_CODIGO_BARRAS As String = "INSERT INTO ConfiguracionPV (Clave, Valor) VALUES ('CODIGO_BARRAS', '"
    Private Const CONFIGURACION_LOCAL_IMPRESORAS As String = "Impresoras"
    ''' <summary>
    ''' Same open-quote pattern: SET_NUMERO_CARACTERES &amp; "42" &amp; comillas, then
    ''' WHERE_NOMBRE_IMPRESORA &amp; name &amp; CIERRE_WHERE_IMPRESORA, targets a single printer row
    ''' by name.
    ''' </summary>
    Private Const SET_NUMERO_CARACTERES As String = "NumCaracteres = '"
    Private Const WHERE_NOMBRE_IMPRESORA As String = "WHERE NombreImpresora = '"
    Private Const CIERRE_WHERE_IMPRESORA As String = "'"
    Private Const CONFIGURACION_LOCAL_DECIMALES As String = "ConfiguracionLocal"
    Private Const SET_NUMERO_DECIMALES As String = "NumDecimales = '"

    ' The ticket logo and its size and position.
    Private Const PARAMETROS_IMAGEN_LOGO_PV As String = "SELECT Imagen FROM LogoPV"
    Private Const PARAMETROS_IMAGEN_LOGO_PV_POSICIONYTAM As String = "SELECT Imagen, Alto, Posicion FROM LogoPVParametros"
    Private Const p_IMAGEN As String = "Imagen"
    Private Const p_ALTO As String = "Alto"
    Private Const p_POSICION As String = "Posicion"
    Private Const CONSULTA_BORRA_IMAGEN_TICKET_PV As String = "DELETE FROM LogoPV"
    Private Const CONSULTA_BORRA_PARAMETROS_IMAGEN_LOGO_PV As String = "DELETE FROM LogoPVParametros"
    ''' <summary>
    ''' The image name follows the open quote and needs a closing quote and parenthesis. The
    ''' parameters insert takes its three values joined by COMA and closed by PARENTESIS_CIERRE.
    ''' </summary>
    Private Const INSERTAR_IMAGEN_LOGOTIPO_PV As String = "INSERT INTO LogoPV (Imagen) VALUES ('"
    Private Const PARAMETROS_INSERTAR_IMAGEN_LOGO_PV As String = "INSERT INTO LogoPVParametros (Imagen, Alto, Posicion) VALUES ("
    Private Const COMA As String = ", "
    Private Const PARENTESIS_CIERRE As String = ")"

    ' The general ticket settings.
    Private Const Sql_Configuracion_Tickets As String = "SELECT * FROM ConfiguracionTickets"
    Private Const Sql_Revision_Tickets As String = "SELECT * FROM ConfiguracionTickets WHERE Revision = 1"
    Private Const SELECT_TOP_1 As String = "SELECT "
    ''' <summary>
    ''' Built around a column name. For example, SELECT_TOP_1 &amp; CFG_Tickets.Encabezado &amp;
    ''' FROM_CATALOGOS_SISTEMA gives "SELECT Encabezado FROM ConfiguracionTickets LIMIT 1".
    ''' </summary>
    Private Const FROM_CATALOGOS_SISTEMA As String = " FROM ConfiguracionTickets LIMIT 1"
    Private Const VAL_32 As Integer = 32

    ''' <summary>
    ''' Column names of ConfiguracionTickets. Review names the Revision column that
    ''' Sql_Revision_Tickets filters on.
    ''' </summary>
    Private Class CFG_Tickets
        Public Const Encabezado As String = "Encabezado"
        Public Const DesBillete As String = "DesBillete"
        Public Const DesMoneda As String = "DesMoneda"
        Public Const primeraLinea As String = "PrimeraLinea"
        Public Const segundaLinea As String = "SegundaLinea"
        Public Const terceraLinea As String = "TerceraLinea"
        Public Const LineaFinal As String = "LineaFinal"
        Public Const txtCobroDia As String = "TextoCobroDia"
        Public Const Review As String = "Revision"
        Public Const CentrarEncabezado As String = "CentrarEncabezado"
        Public Const CentrarDesglose As String = "CentrarDesglose"
    End Class

    Private Class CFG_General
        Public Const NumCaracteresTicket As String = "NumCaracteresTicket"
    End Class

    Private Class CFG_Impresora
        Public Const FormatoImpresion As String = "FormatoImpresion"
    End Class

    ''' <summary>The characters that a line of the ticket holds.</summary>
    Private ReadOnly Property CaracteresPorLinea As Integer
        Get
            ' Reads numCaracteres as CargarComponentes last set it, and keeps its earlier value
            ' when no ticket printer is found.
            Return numCaracteres
        End Get
    End Property

    ''' <summary>The company data that the header switches add, and the terminal's ticket printer.</summary>
    Private Sub CargarComponentes()
        ' The eight columns are read back by position, 0 to 7, so their order here must match the
        ' assignments below.
        Dim empresa As DataTable = bd.ConsultaBD_DataTable("SELECT NombreEmpresa, DireccionEmpresa, PoblacionEmpresa, ProvinciaEmpresa, " &
            "TelefonoEmpresa, CifEmpresa, WebEmpresa, EmailEmpresa FROM Empresas")
        If empresa.Rows.Count > 0 Then
            ' Only the first company row is used. Null fields become "", so every company field
            ' ends up a string.
            Dim valores = empresa.Rows(0).ItemArray.Select(Function(v) If(IsDBNull(v), "", CStr(v))).ToArray()
            NombreEmpresa = valores(0) : Direccion1 = valores(1) : Poblacion = valores(2) : Provincia = valores(3)
            Telefono1 = valores(4) : CIF = valores(5) : WEB = valores(6) : Email = valores(7)
        End If
        ' The "TICKETS" printer is looked up for disco_proc, for example "50985119".
        Dim impresora As DataRow = ImpresoraTerminal.Impresora(bd, disco_proc, "TICKETS")
        If impresora IsNot Nothing Then
            ' NombreImpresora must not be null, unlike NumCaracteres on the line after, which
            ' falls back to 0.
            nombreImpresora = impresora("NombreImpresora")
            strImpresora = nombreImpresora
            numCaracteres = If(IsDBNull(impresora("NumCaracteres")), 0, impresora("NumCaracteres"))
        End If
        Dim local As DataTable = bd.ConsultaBD_DataTable("SELECT NumDecimales FROM ConfiguracionLocal")
        If local.Rows.Count > 0 AndAlso Not IsDBNull(local.Rows(0)(0)) Then numDecimales = local.Rows(0)(0)
        ' Shown even when no printer row was found, so the label then shows whatever numCaracteres
        ' already held.
        lblNumCaracteres.Text = CStr(numCaracteres)
    End Sub

    ''' <summary>The folders of the installation that hold the templates.</summary>
    Private Sub obtenerTablaValoresIsRalsarex()
        ' For example, "C:\App" gives "C:\App\Plantillas\". lanzarPrincipal calls this before
        ' tipo_ralsarex is chosen.
        ruta_app = Application.StartupPath
        ruta_plantillas = ruta_app & "\Plantillas\"
    End Sub

    ''' <summary>Shows the loaded lines and columns in the preview.</summary>
    Private Sub Herramientas2()
        ' The controls are filled first, so the unit-price switch handler then acts on the loaded
        ' lines.
        VuelcaListadoEnControles()
        btnOnOffPUnitario_CambiaValor()
    End Sub

    ''' <summary>Ticks the "Centrado" box of each header switch whose loaded line holds the centring marker.</summary>
    Private Sub GirosFaltaCentradoBils()
        ' Covers the eight text header switches. The image switch is not in this list.
        For Each boton In {btnOnOffNombre, btnOnOffDireccion, btnOnOffPoblacion, btnOnOffProvincia, btnOnOffCIF, btnOnOffWeb, btnOnOffTelefono, btnOnOffEmail}
            ' A Linea of -1 means the switch has no line, and AndAlso stops before Items.Item(-1)
            ' is read. For example, a loaded line "<C>Calle Mayor" ticks the box.
            boton.chkCentrado.Checked = boton.Linea <> -1 AndAlso InStr(ListaCabecera.Items.Item(boton.Linea), strCentrado) <> 0
        Next
    End Sub

    ''' <summary>The texts of the A4 invoice, the header, promotions, footer and payment of the ticket.</summary>
    Private textosTicket As New Dictionary(Of String, String)

    Private Sub CargarTextoTicket(clave As String)
        ' The key is passed as the @p0 parameter instead of being pasted into the SQL text.
        Dim datos As DataTable = bd.ConsultaBD_DataTable("SELECT Valor FROM ConfiguracionPV WHERE Clave = @p0", clave)
        ' A missing row or a null Valor stores "", so after loading, the key is always in the
        ' dictionary; loading again overwrites it.
        textosTicket(clave) = If(datos.Rows.Count > 0 AndAlso Not IsDBNull(datos.Rows(0)(0)), CStr(datos.Rows(0)(0)), "")
    End Sub

    ''' <summary>
    ''' Each of these loaders only refreshes its own key in textosTicket through CargarTextoTicket.
    ''' </summary>
    Private Sub Cargar_Facturar_A4()
        CargarTextoTicket("FACTURAR_A4")
    End Sub

    Private Sub Cargar_TextoGirosCabecera()
        CargarTextoTicket("TEXTO_CABECERA")
    End Sub

    Private Sub Cargar_TextoGirosPromociones()
        CargarTextoTicket("TEXTO_PROMOCIONES")
    End Sub

    Private Sub Cargar_TextoGirosPie()
        CargarTextoTicket("TEXTO_PIE")
    End Sub

    Private Sub Cargar_TextoGirosPago()
        CargarTextoTicket("TEXTO_PAGO")
    End Sub

    Private Sub Cargar_TextosAdicionales()
        CargarTextoTicket("TEXTOS_ADICIONALES")
    End Sub
End Class
