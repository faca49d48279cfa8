''' <summary>
''' Document settings, company texts and state that the builders read. Nothing in this library
''' loads them, so each keeps its declared value: texts are empty, flags off, and amounts round to
''' two decimals.
''' </summary>
Partial Public Class GenerarListado
    ''' <summary>
    ''' Three ConexionBD references are declared in one Dim, and all start as Nothing; the shown
    ''' queries go through bd, bdConexion or a connection passed in as a parameter.
    ''' </summary>
    Dim DatosConexion, miconexion, gestorBD As ConexionBD.ConexionBD

    Const NOMBRETABLA_LINEASTICKET As String = "DOC"
    Const NOMBRETABLA_CABECERACAJA As String = "CabeceraCaja"
    Const NOMBRETABLA_PRODUCTOS As String = "Productos"
    Const NOMBRETABLA_CLIENTESDIRECCIONES_ALTERNATIVAS As String = "ClientesDireccionesAlternativas"
    Const NOMBRETABLA_PRESUPUESTOCABECERA As String = "PresupuestoCabecera"
    Const NOMBRETABLA_LINEASDEVOLUCION As String = "LineasDevolucion"
    ''' <summary>
    ''' The logo paths start with a backslash, so they are meant to be appended to a base folder
    ''' such as Application.StartupPath, as the other builders do with their own logo paths.
    ''' </summary>
    Const RUTA_LOGO_STANDARD As String = "\Logos\Logo.png"
    ''' <summary>
    ''' This path ends in a separator, so a file name can be appended to it directly.
    ''' </summary>
    Const RUTA_LOGO_GENERICO As String = "\Logos\"
    Const RUTA_LOGO_VALMEBEX As String = "\Logos\LogoCliente.png"
    Const RUTA_LOGO_VALMEBEX_CARRETERA As String = "\Logos\LogoClienteEnvio.png"
    Const NOMBRE_FICHERO_TICKET_VALMEBEX As String = "TicketEnvio"
    ''' <summary>
    ''' Being Const, these footer and company texts stay empty strings at run time, and changing
    ''' them needs a rebuild.
    ''' </summary>
    Const PIE_COMPANY As String = ""
    Const PIE_DIRECCION As String = ""
    Const TELEFONO_PIE As String = ""
    Const MAIL_PIE As String = ""
    Const WEB_COMPANY As String = ""
    Const REGISTRO_MERCANTIL_COMPANY As String = ""
    Const ACTIVIDAD_COMPANY As String = ""
    Const NTW As String = ""

    ''' <summary>The quote remarks of presupuesto_config, read by the constructor.</summary>
    ReadOnly Property observaciones As String
        Get
            ' The property only reads the value; the remarks can't be set through it.
            Return txtObservacionesPresupuesto
        End Get
    End Property

    ''' <summary>
    ''' Several digit-count fields (aDecimales, decimales, numeroDecimales, redondeo, decDIVISA,
    ''' decimalesImportes) each start at 2 independently, so changing one leaves the others
    ''' unchanged.
    ''' </summary>
    Dim aDecimales As Integer = 2
    Dim cabeceraEmpresa As String = ""
    Dim capitalSocial As String = ""
    Dim chasis As String = ""
    Dim cif As String = ""
    Dim cif2 As String = ""
    Dim codigoDivisa As String = ""
    Friend CodigoFiltro As Integer
    Dim CodigoFiscalPagina1 As String = ""
    Dim conEnlace As Boolean
    Dim consultarDatosEnvio As Boolean
    Dim CrystalFileLine As String = ""
    Dim CrystalFileNM As String = ""
    ''' <summary>
    ''' CuatroDecimales and DosDecimales hold digit counts as Double, unlike the Integer counts
    ''' around them.
    ''' </summary>
    Dim CuatroDecimales As Double = 4
    Dim DatoGlobalLogotipo As String = ""
    Dim decimales As Integer = 2
    Dim DescuentoGeneral As Double
    Dim direccionEnvioVenta As String = ""
    Dim DireccionTaller As String = ""
    Dim DosDecimales As Double = 2
    Dim Email1Taller As String = ""
    Dim Email_Compania As String = ""
    Dim emailEmpresa As String = ""
    Dim EmpresaDomicilio As String = ""
    Dim EmpresaLocalidad As String = ""
    Dim EmpresaMunicipio As String = ""
    Dim EmpresaNif As String = ""
    Dim EmpresaProvincia As String = ""
    Dim EmpresaTelefono As String = ""
    Dim encabezadoAlbaran As String = ""
    Dim encabezadoEmpresa As String = ""
    Dim esEmbajada As Boolean
    Dim esEmpresa As Boolean
    Dim esFacturaRectificativa As Boolean
    Dim esPagado As Boolean
    Dim fechaAlbaran As String = ""
    Dim FechaAlbaranRectificada As String = ""
    Dim FechaTicket As String = ""
    Dim ficheroFirma As String = ""
    Dim firma As String = ""
    Dim generarNumeroFacturaCompleto As Boolean
    Dim Idioma As String = ""
    Dim IdVentaOrigen As Double
    Dim LogoEmpresa As String = ""
    Dim LogoFactura As String = ""
    Dim marca_v As String = ""
    Dim memoDocumento As String = ""
    Dim MensajeFactura As String = ""
    Dim MensajeFactura2 As String = ""
    Dim metodopago As String = ""
    Dim modelo_coche As String = ""
    Dim ModeloAlbaran As String = ""
    Dim modelov As String = ""
    Dim ModoBlanco As Boolean
    Dim MonedaPrincipal As String = ""
    Dim MostarAnioFecha As Boolean
    Dim MostrarAnioFactura As Boolean
    Dim mostrarAnioLibre As Boolean
    Dim mostrarAnioNumeracion As Boolean
    Dim mostrarAñoFactura As Boolean
    Dim mostrarFechaesLibre As Boolean
    Dim NombreAseguradora As String = ""
    ''' <summary>
    ''' These hold column names rather than values, so a different field can be chosen by changing
    ''' the string.
    ''' </summary>
    Dim NombreCampoNumero_E As String = "Numero_E"
    Dim NombreCampoNumero_FL As String = "Numero_FL"
    Dim nombreCliente As String = ""
    Dim NombreDelTaller As String = ""
    Dim NombreFactura As String = ""
    Dim NombreOperario As String = ""
    Dim numericoCabecera29 As Double
    Dim NumeroAlbaranOriginal As Double
    Dim numeroDecimales As Integer = 2
    Dim numeroFactura As String = ""
    Dim numeroSerieVenta As String = ""
    Dim NumeroTarjeta As String = ""
    Dim numeroVentas As Integer
    Dim numSerie As String = ""
    Dim numSerieRectificada As String = ""
    Dim Observaciones_Factura As String = ""
    Dim ObservacionesFacturas As String = ""
    Dim Operario As String = ""
    Dim pie As Boolean
    Dim pieFactura As String = ""
    Dim porcentajeImpuestosRectificada As String = ""
    Dim primerImporteNumeroRecibo As Double
    Dim razonsocial As String = ""
    Dim RecargoEquivalencia As Boolean
    Dim RecargoGeneral As Double
    Dim redondeo As Integer = 2
    Dim Retencion As Double
    Dim rutaInforme As String = ""
    Dim rutaQR As String = ""
    Dim rutaQRVerifactu As String = ""
    Dim segundoImporteNumeroRecibo As Double
    Dim separadorCabecera As String = ""
    Dim serieFactura As String = ""
    Dim subtitulo As String = ""
    Dim SumaPorcentajesReList As Double
    Dim t_Bastidor As String = ""
    Dim t_Bastidor_Fabricante As String = ""
    Dim t_Codigo_Vw As String = ""
    Dim t_codModelo As String = ""
    Dim t_Color As String = ""
    Dim t_Displacement As String = ""
    Dim t_Forma_Pago_Vencimiento As String = ""
    Dim t_Formapago As String = ""
    Dim t_Modelo As String = ""
    Dim t_NumModelo As String = ""
    Dim t_NumVersion As String = ""
    Dim t_Potencia As String = ""
    Dim t_Prefijo As Boolean
    Dim t_Tld As String = ""
    Dim Telefono1Taller As String = ""
    Dim telefonoEmpresa As String = ""
    Dim TextoBonificacionAlbaran As String = ""
    Dim TextoCabecera As String = ""
    Dim textoCabecera2 As String = ""
    Dim textoCabecera20 As String = ""
    Dim textoCabecera22 As String = ""
    Dim textoCabecera26 As String = ""
    Dim textoCabecera27 As String = ""
    Dim textoCabecera28 As String = ""
    Dim textoCabecera3 As String = ""
    Dim textoCabecera4 As String = ""
    Dim textoCabecera5 As String = ""
    Dim textoCabecera6 As String = ""
    Dim textoCabecera7 As String = ""
    Dim TextoCabeceraNumeroRecibo As String = ""
    Dim textoFechaFactura As String = ""
    Dim TextoFirmaAdicional As String = ""
    Dim textoInforme As String = ""
    Dim TextoNumeroFactura As String = ""
    Dim TextoNumSerie As String = ""
    Dim textoOfertaCliente As String = ""
    Dim TextoPieFactura As String = ""
    Dim textoPieTicket As String = ""
    Dim TextoTermino As String = ""
    Dim textoVtoRepeticiones As String = ""
    Dim TicketVenta As Boolean
    Dim tieneDatosFacturacion As Boolean
    Dim TipoImpresion As String = ""
    Dim titulo As String = ""
    Dim Titulo1 As String = ""
    Dim tituloFacturaPDF As String = ""
    Dim TratamientoRecargoEquivalencia As Boolean
    Dim UsarNuevaTablaPagos As Boolean
    Dim vehiculoTexto43 As String = ""
    Dim vehiculoTexto44 As String = ""
    Dim vehiculoTexto46 As String = ""
    Dim vehiculoTexto47 As String = ""
    Dim vehiculoTexto48 As String = ""
    Dim VentaFacturaReducida As Boolean
    Dim VentasEnEfectivo As Double
    Dim webEmpresa As String = ""
    ''' <summary>
    ''' These three start at -1 rather than 0, and being Friend, they can be set from anywhere in
    ''' the same assembly before a listing is built.
    ''' </summary>
    Friend codpadreSeccion As Integer = -1
    Friend numIndiceOT As Long = -1
    Friend codseccion As Integer = -1
    Friend numvale As Long
    Friend descuento As Double
    Friend fechahasta As String = ""
    Friend minproximacompra As Double

    ''' <summary>The voucher's valid-until date, given by the launcher.</summary>
    ReadOnly Property mensajeAbonarAntes As String
        Get
            ' An unset date returns fechahasta's empty default.
            Return fechahasta
        End Get
    End Property

    ''' <summary>The sale the voucher was issued with.</summary>
    ReadOnly Property iNumAlbaran As Long
        Get
            ' This is the same number that CrearListadoNotaEntrega uses as idVenta in each of its
            ' queries.
            Return NumeroVentaImprimir
        End Get
    End Property

    ''' <summary>
    ''' The literal ends in "idVenta = ", so the sale number is concatenated straight after it and
    ''' the ORDER BY suffix follows; sale 57 gives "... WHERE idVenta = 57 ORDER BY idVenta". The
    ''' delivery note reads only the first row.
    ''' </summary>
    Const CONST_LITERAL_CABECERA_DATOSENVIO As String = "SELECT formaPago, iban, swift, web, banco, telefono, email, fax, modoPago FROM DatosEnvioVenta WHERE idVenta = "
    Const CONST_LITERAL_FIN_DATOSENVIO As String = " ORDER BY idVenta"
    Dim decDIVISA As Integer = 2
    ''' <summary>
    ''' The delivery note passes this to Math.Round with AwayFromZero and copies it into Numerico30
    ''' of every main and breakdown row; with 2, 140.125 becomes 140.13.
    ''' </summary>
    Dim decimalesImportes As Integer = 2
    Dim anyo As Object
    Dim BreakAgrupacion As Boolean
    Dim fechaMaxAbonar As Integer
    ''' <summary>
    ''' The delivery note title starts from this value; when it is empty, the rows print "NOTA DE
    ''' ENTREGA", unless customer 1 has a service or client line, which swaps in another header
    ''' text.
    ''' </summary>
    Dim textoCabeceraNotaEntrega As String = ""
    Dim tipoComprobanteImprimir As String = ""
    Dim ActivarCuentaFiscal As Boolean
    Dim ActivarYearListados As Boolean
    ''' <summary>
    ''' CrearListadoNotaEntrega overwrites this from obtenerClienteDesgloseIVA before reading lines.
    ''' It decides whether carriage is added per line or subtracted once from the header, which
    ''' price column the breakdown sums, and whether Texto31 starts as "S".
    ''' </summary>
    Dim idClienteDesgloseIVA As Boolean
    Dim IvaIncluido As Boolean
    ''' <summary>
    ''' When on, the year of the sale date and a slash prefix the number text in Texto17.
    ''' </summary>
    Dim mostrarAnioEnNumero As Boolean
    Dim mostrarAnyoFecha As Boolean
    Dim operacionConIRPF As Boolean
    ''' <summary>
    ''' Only consulted when dctoPP_base is positive; a matching DatosEnvioVenta row then supplies
    ''' the payment and bank fields instead of the header row.
    ''' </summary>
    Dim usarDatosFormaPagoEnvio As Boolean
    ''' <summary>
    ''' These are copied into Numerico29 and Numerico28 of every delivery note row.
    ''' </summary>
    Dim altoLogo As Double
    Dim anchoLogo As Double
    Dim BaseDtoNum As Double
    Dim NumeroCopiasImprimirAlternativaGlobal As Double
    Dim NumeroCopiasImprimirGlobal As Double
    Dim totalIVA As Double
    Dim totalRecargo As Double
    Dim Apellido1Aux As String = ""
    Dim Apellido2Aux As String = ""
    Dim codigoClienteNombreFiscal As String = ""
    Dim codigoPostalCliente As String = ""
    ''' <summary>
    ''' This is copied into Texto34 of both the main rows and the tax breakdown rows.
    ''' </summary>
    Dim coloresInforme As String = ""
    Dim direccion2Cliente As String = ""
    Dim Direccion_Empresa As String = ""
    ''' <summary>
    ''' In the delivery note, an empty address, name, NIF, town or postcode prints a fixed label
    ''' such as "DIRECCION" instead.
    ''' </summary>
    Dim direccionCliente As String = ""
    Dim DNIAux As String = ""
    Dim empresaCIF As String = ""
    Dim empresaCodigoPostal As String = ""
    Dim empresaDireccion As String = ""
    Dim empresaNombre As String = ""
    Dim empresaPoblacion As String = ""
    Dim fechaVencimientoImprimir As String = ""
    Dim FileSegNew As String = ""
    Dim idiomaAEmpresa As String = ""
    Dim imagen As String = ""
    ''' <summary>
    ''' When a file with this name exists under logosInformes, its path replaces the default footer
    ''' report, but customer 1 always gets a fixed footer afterwards.
    ''' </summary>
    Dim logoInformeUsar As String = ""
    Dim LogoPersonalizado As String = ""
    Dim NIF_CIF_VAT_Empresa As String = ""
    Dim nifCliente As String = ""
    Dim NombreAux As String = ""
    Dim NomImgFirma As String = ""
    Dim NomImgFoto As String = ""
    Dim NSSSAux As String = ""
    Dim NumFAMILIAux As String = ""
    ''' <summary>
    ''' Only a non-empty value is written to Memo1, so an empty one leaves Memo1 at its default.
    ''' </summary>
    Dim observacionesPie As String = ""
    ''' <summary>
    ''' This is upper-cased and compared with NACIONAL_SUFIJO; a match marks the rows with "X" in
    ''' Texto36, and anything else, including empty, gives "N".
    ''' </summary>
    Dim paisCliente As String = ""
    Dim Poblacion_Empresa As String = ""
    Dim poblacionCliente As String = ""
    Dim PrefactAux As String = ""
    Dim Provincia_Empresa As String = ""
    Dim provinciaCliente As String = ""
    ''' <summary>
    ''' For non-budget sales this is appended to the number text; any non-empty result then gets a
    ''' slash and zero padding whose length depends on the digits of the sale number.
    ''' </summary>
    Dim serieVenta As String = ""
    Dim TelefonoVentas_Empresa As String = ""
    ''' <summary>
    ''' This is copied into Texto28 of each row.
    ''' </summary>
    Dim textoAdicional As String = ""
    Dim TextoAdicional1 As String = ""
    Dim TextoAdicional2 As String = ""
    Dim TextoAdicional3 As String = ""
    Dim TextoCondiciones As String = ""
    Dim TextoLegal As String = ""
    Dim TextoMarcaAgua As String = ""
    Dim TextoNIF_CIF_VAT As String = ""
    ''' <summary>
    ''' This is copied into Texto20 of each delivery note row.
    ''' </summary>
    Dim textoPie As String = ""
    Dim TextoPieListado As String = ""
    ''' <summary>
    ''' This goes into Texto22, and budgets append " - Validez: " and their validity when that
    ''' column isn't null.
    ''' </summary>
    Dim textoRegistro As String = ""
    Dim TituloInforme As String = ""
    Dim TSSAux As String = ""
End Class
