-- Tables that the jobs read and write (MariaDB).

CREATE TABLE IF NOT EXISTS configuracion_documentos (
  id_cliente INT,
  tienda INT,
  mensaje_cabecera_presupuesto VARCHAR(255),
  mensaje_cabecera_presupuesto_cliente VARCHAR(255),
  mensaje_cabecera_presupuesto_cliente_tienda VARCHAR(255),
  titulo_columna_codigo_composicion VARCHAR(50),
  fuente_imp_tpv_fecha VARCHAR(50),
  fuente_imp_tpv_cliente VARCHAR(50),
  fuente_imp_tpv_empresa VARCHAR(50),
  fuente_imp_tpv_descripcion VARCHAR(50),
  fuente_imp_tpv_total VARCHAR(50),
  visualizar_cod_postal_eco VARCHAR(50),
  fuente_fiscales_empresa VARCHAR(50),
  fuente_fiscales_cliente VARCHAR(50),
  color_fuente_encabezado VARCHAR(50),
  copias_ticket_ven INT,
  texto_columna_referencia VARCHAR(50),
  usa_desgloce_iva_venta BOOLEAN NOT NULL DEFAULT 0,
  decimales_precio_articulo_tpv INT,
  columnas_impresion_tpv INT,
  fiscales_show_imp_tipo_cambio VARCHAR(50),
  usa_columna_referencia BOOLEAN NOT NULL DEFAULT 0,
  tamano_columna_cantidad INT NOT NULL DEFAULT 3,
  ancho_producto VARCHAR(50)
);

CREATE TABLE IF NOT EXISTS presupuesto_config (
  idcliente INT,
  tienda INT,
  Observaciones TEXT NOT NULL
);

CREATE TABLE IF NOT EXISTS RGPD_informacion_base (
  camposolo VARCHAR(10),
  tex_info_cabecera TEXT
);

CREATE TABLE IF NOT EXISTS tbConfiguracion (codConfiguracion INT, `int1` INT);

CREATE TABLE IF NOT EXISTS tbValoresFra_F (NumFraV INT, EsBoleta BOOLEAN, Modificacion INT, fechahora DATETIME);

CREATE TABLE IF NOT EXISTS tbCopiaSeguridad (
  EmpresaCabecera VARCHAR(100), Titulo_Cabecera VARCHAR(100), Cabecera_Dir1 VARCHAR(100),
  Cabecera_Dir2 VARCHAR(100), TelefonoFax VARCHAR(40), Cabecera_Web VARCHAR(100)
);

CREATE TABLE IF NOT EXISTS ticketbai_config (
  activado BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS ModoTicketbai (
  Modo INT NOT NULL
);

CREATE TABLE IF NOT EXISTS tbTraducciones (
  IdTraduccion INT PRIMARY KEY,
  Original VARCHAR(255),
  Traduccion VARCHAR(255)
);

CREATE TABLE IF NOT EXISTS OrganizacionPrincipal (
  Cod_emp INT,
  cod_Cliente INT,
  cod_Tienda INT,
  Nombre_comercial VARCHAR(100),
  direccion VARCHAR(150),
  CP VARCHAR(10),
  Localidad VARCHAR(60),
  Nif VARCHAR(20),
  logo VARCHAR(100),
  pais VARCHAR(60),
  provincia VARCHAR(60)
);

CREATE TABLE IF NOT EXISTS BILLETEROHOTEL (
  ME INT,
  CLIENTE INT,
  TIENDA INT,
  NOMBRE VARCHAR(100),
  RUA VARCHAR(150),
  CODPOSTAL VARCHAR(10),
  POBLACION VARCHAR(60),
  CODPAIS VARCHAR(5),
  PAIS VARCHAR(60),
  PROVINCIA VARCHAR(60)
);

-- Sales documents (CrearListadoPresupuesto, CrearListadoAlbaran): quotes read Ventas and
-- LineasVentas, invoices HistoricoPedidos and LineasHistoricoPedidos.
CREATE TABLE IF NOT EXISTS Ventas (
  Venta INT, NumeroVenta INT, NumFactura INT, Cliente INT, Tienda INT, ClienteFacturacion INT,
  TiendaFacturacion INT, idEmpresa INT, Fecha DATETIME, fechaFactura DATETIME, TotalBase DOUBLE,
  TotalObservaciones DOUBLE NOT NULL DEFAULT 0, PorcentajeDto DOUBLE, PorcentajeRappel DOUBLE,
  NumeroVencimientos INT NOT NULL DEFAULT 0, CodigoObra INT, CodigoCCCliente VARCHAR(40),
  NumeroDoc VARCHAR(40), FechaVto DATETIME, TicketbaiQR VARCHAR(255), DescripcionPago VARCHAR(100),
  FormaPago INT, FacturaReducida BOOLEAN NOT NULL DEFAULT 0, ContadoPagado INT NOT NULL DEFAULT 0,
  tbai_qr VARCHAR(255), tbai_texto_impresion VARCHAR(255), TxtPagare VARCHAR(20), numcliente VARCHAR(40),
  codigo VARCHAR(40), BaseImponible DOUBLE, IVA DOUBLE, PorcentajeDescuento DOUBLE NOT NULL DEFAULT 0,
  PorcentajeIRPF DOUBLE NOT NULL DEFAULT 0, Importe DOUBLE, RecargoEquivalencia DOUBLE NOT NULL DEFAULT 0,
  totalSinIVA DOUBLE
);

CREATE TABLE IF NOT EXISTS HistoricoPedidos (
  Venta INT, Cliente INT, Tienda INT, ClienteFacturacion INT, TiendaFacturacion INT, Fecha DATETIME,
  TotalBase DOUBLE, TotalObservaciones DOUBLE NOT NULL DEFAULT 0, PorcentajeDto DOUBLE,
  PorcentajeRappel DOUBLE, NumeroVencimientos INT NOT NULL DEFAULT 0, CodigoObra INT,
  CodigoCCCliente VARCHAR(40), NumeroDoc VARCHAR(40), FechaVto DATETIME, TicketbaiQR VARCHAR(255),
  DescripcionPago VARCHAR(100), FormaPago INT, FacturaReducida BOOLEAN NOT NULL DEFAULT 0, Numfactura INT,
  TxtPagare VARCHAR(20)
);

CREATE TABLE IF NOT EXISTS LineasVentas (
  Id INT, Venta INT, Cliente INT, Tienda INT, IdFactura INT, TipoLinea VARCHAR(20), CodigoArticulo VARCHAR(40),
  Cantidad DOUBLE, PrecioUnitario DOUBLE, Dto DOUBLE, TotalLinea DOUBLE, TotalIva DOUBLE, TotalBase DOUBLE,
  CodigoBarrasCliente VARCHAR(40), TextoBusquedaCliente VARCHAR(100), NumeroAgente VARCHAR(40),
  NumeroGeneral VARCHAR(40), TipoIva DOUBLE, NombreEnlace VARCHAR(40), CuentaGasto DOUBLE,
  ImporteIva DOUBLE, IdFacturaVenta INT, CodigoProducto VARCHAR(40), CodigoFactura DOUBLE
);

CREATE TABLE IF NOT EXISTS LineasHistoricoPedidos LIKE LineasVentas;

CREATE TABLE IF NOT EXISTS FormasPago (
  IdCodigo INT, TipoPago VARCHAR(40), Codigo VARCHAR(20), Nombre VARCHAR(60), CodigoDPago VARCHAR(20),
  NombreDPago VARCHAR(60), DiasPago1 INT, DiasPago2 INT, DiasPago3 INT, IbanCliente VARCHAR(40),
  CodigoBanco VARCHAR(20), BancoCliente VARCHAR(60), NumeroDocOriginal VARCHAR(40),
  NombreSupervisor VARCHAR(60), NombreEmpleado VARCHAR(60), Observaciones VARCHAR(255), Activa BOOLEAN
);

CREATE TABLE IF NOT EXISTS Pagares (
  NumFactura INT, VentaActual VARCHAR(5), Cliente INT, ClientePagare INT, Tienda INT, TiendaPagare INT,
  Fecha DATETIME, Importe DOUBLE, NumeroPagare VARCHAR(40)
);

CREATE TABLE IF NOT EXISTS tbConfiguraciones (
  coUsarDatosEnvio BOOLEAN, ImprimirTituloEmbajadas BOOLEAN NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS DatosNotasPV (
  clave VARCHAR(40), datostexto TEXT, numserie VARCHAR(40), tipodoc INT, idcliente INT, idtienda INT
);

-- Tickets (CrearListadoTicket): DOC and LDOC are the line tables of tickets and quotes.
CREATE TABLE IF NOT EXISTS DOC (
  numeroDocumento INT, idCliente INT, idTienda INT, idProducto INT, codigoArticulo VARCHAR(40),
  descripcionArticulo VARCHAR(100), importeTotalBase DOUBLE, importeTotalSIN_REDONDEO DOUBLE,
  IRPF DOUBLE NOT NULL DEFAULT 0, importeLinea DOUBLE, importeLineaSIN_REDONDEO DOUBLE, idNcmp INT,
  ncmp VARCHAR(40), idPedido INT, pedido VARCHAR(40), numeroPedido VARCHAR(40),
  idFacturasPedidosEmpresas INT, observacionesFacturasPedidosEmpresas VARCHAR(255)
);

CREATE TABLE IF NOT EXISTS LDOC LIKE DOC;

CREATE TABLE IF NOT EXISTS Productos (
  Id INT, codigoArticulo VARCHAR(40), iva DOUBLE NOT NULL DEFAULT 0, re DOUBLE NOT NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS CabeceraCaja (
  numeroDocumento INT, idCliente INT, idTienda INT, tipoVenta INT, fechaVenta DATETIME,
  serieFactura VARCHAR(10), IRPF DOUBLE, importeTotal DOUBLE, Factura INT, Registro INT,
  observacionesAplazamiento VARCHAR(255), serieFacturaRectificada VARCHAR(10),
  numeroFacturaRectificada INT, fechaFacturaRectificada DATETIME, nombreCliente VARCHAR(100)
);

CREATE TABLE IF NOT EXISTS ClientesDireccionesAlternativas (
  idCliente INT, idTienda INT, nombreCliente VARCHAR(100), direccionCliente VARCHAR(150),
  telefonoCliente VARCHAR(20), telefonoFacturacion VARCHAR(20), emailCliente VARCHAR(100),
  cifCliente VARCHAR(20), tipoCliente VARCHAR(40), paisCliente VARCHAR(60),
  provinciaCliente VARCHAR(60), ciudadCliente VARCHAR(60), codigoPais VARCHAR(5)
);

CREATE TABLE IF NOT EXISTS LineasDevolucion (
  Id INT, numeroVenta INT, idVenta INT, esFactura VARCHAR(5), idCliente INT, idClienteVenta INT,
  idTiendaTabla INT, idTiendaVenta INT, importeDevolucion DOUBLE, observaciones VARCHAR(255)
);

-- Boletas (CrearListadoBoleta).
CREATE TABLE IF NOT EXISTS Boletas (
  Numero_E VARCHAR(40), Numero_FL INT, id_Articulo INT, id_Cliente INT, id_Tienda INT,
  id_Cliente_Factura INT, id_Tienda_Factura INT, Unidades DOUBLE, Importe DOUBLE, IvaP DOUBLE,
  Recargo DOUBLE, Numero_Factura INT, Codigo_Cliente_Albaran VARCHAR(40), Modo_Pago VARCHAR(40),
  Forma_Pago VARCHAR(40), Importe_A_Cuenta_A DOUBLE, Cambio DOUBLE, Nombre_Envio VARCHAR(100),
  poblacion_Envio VARCHAR(60), Provincia_Envio VARCHAR(60), cpostal_envio VARCHAR(10),
  pais_envio VARCHAR(60), Observaciones_L INT, Observaciones_Temporada DOUBLE,
  Observaciones_en_locales DOUBLE, Observaciones DOUBLE, FechaOperacion DATETIME,
  FechaEntrega DATETIME, FechaRecepcion DATETIME, Concepto VARCHAR(100), Exento VARCHAR(5),
  idEmpresa INT, nombre_Via_Envio VARCHAR(60), Numero_Envio VARCHAR(20), Notas TEXT
);

CREATE TABLE IF NOT EXISTS Articulos (id INT, Moneda VARCHAR(5));

CREATE TABLE IF NOT EXISTS FacturasClientes (
  Numero_FF INT, Numero_Factura INT, Fecha_Factura DATETIME, id_Cliente INT, id_Tienda INT
);

CREATE TABLE IF NOT EXISTS Pagos (
  Id_Documento INT, ModoPago VARCHAR(40), ModoPago2 VARCHAR(40), ModoPago3 VARCHAR(40),
  ModoPagoImporte VARCHAR(20), FormaPago VARCHAR(40), FormaPago2 VARCHAR(40), FormaPago3 VARCHAR(40),
  FormaPagoImporte VARCHAR(20), CambioEntrega VARCHAR(20)
);

CREATE TABLE IF NOT EXISTS Facturas_Ventas (Numero_Factura INT, TextoTBAI TEXT, datosTBAI TEXT);

-- Workshop documents (CrearListadoRecogida, CrearListadoPresupuestoTalleres,
-- CrearListadoAlbaranTalleres).
CREATE TABLE IF NOT EXISTS tbDevolver (registro INT, ClausulaRecepcion TEXT);

CREATE TABLE IF NOT EXISTS v_Taller (Nombre VARCHAR(100));

CREATE TABLE IF NOT EXISTS TbAseguradoras (CodigoAseguradora INT, Aseguradora VARCHAR(100));

CREATE TABLE IF NOT EXISTS SeriesTicketBai (NumeroVenta INT, Memo TEXT, QR VARCHAR(255));

CREATE TABLE IF NOT EXISTS vehiculos (
  codigo INT, nombre VARCHAR(100), marca VARCHAR(60), modelo VARCHAR(60), matricula VARCHAR(20),
  capacidadDeposito VARCHAR(20), anoFabricacion VARCHAR(10), fechaDeVehiculo VARCHAR(20),
  tipoCombustible VARCHAR(20)
);

CREATE TABLE IF NOT EXISTS ListadosImpresion (
  NumeroVenta INT, NumeroFactura INT, FraEnlazada INT, Garantia INT, idcliente INT, tienda INT,
  `pvp mano obra` VARCHAR(40), Texto15 VARCHAR(100), importe DOUBLE, `IVA % Manoobra` DOUBLE,
  `% IVA Piezas` DOUBLE, `% IVA Pintura` DOUBLE, PVP_Mano DOUBLE, IVAManoObra DOUBLE NOT NULL DEFAULT 0,
  Tipocliente VARCHAR(40), tipoiva VARCHAR(40), RegimenIVA VARCHAR(40), RE INT,
  porcentajeProcesado DOUBLE, porcentajerevision DOUBLE, idCliente_cias INT, operario DOUBLE NOT NULL DEFAULT 0,
  Fecha DATETIME, texto8 VARCHAR(100), idsubcliente INT NOT NULL DEFAULT 0, NumeroSiniestro VARCHAR(40),
  Localidad VARCHAR(60), Provincia VARCHAR(60), IBANEnvio VARCHAR(40), SucursalEnvio VARCHAR(60),
  PoblacionEnvio VARCHAR(60), TelefonoEnvio VARCHAR(20), DescripcionPorcentaje VARCHAR(60),
  texto13 VARCHAR(100), texto16 VARCHAR(100), texto17 VARCHAR(100), texto18 VARCHAR(100),
  texto5 VARCHAR(100), textolibre4 VARCHAR(100), VehiculoTaller VARCHAR(60), idVehiculo INT,
  matricula VARCHAR(20), IdVehiculoVenta INT, VehiculoDescripcion VARCHAR(100),
  matriculaVehiculo VARCHAR(20), `Fecha Matriculacion` DATETIME, FechaEntrega DATETIME, precio DOUBLE,
  cantidad DOUBLE, dto_imp DOUBLE
);

CREATE TABLE IF NOT EXISTS Tabla (`NúmeroVenta` INT, idcliente INT, tienda INT);

CREATE TABLE IF NOT EXISTS ventasrefacciones (idventa INT, idcliente INT, tienda INT, tipoventa INT);

-- Distribution (CrearListadoOrdenTrabajoDistribucion, CrearListadoPrevisionDistribucion).
CREATE TABLE IF NOT EXISTS VentasClientesPreDistri (NumeroVenta INT);
CREATE TABLE IF NOT EXISTS VentasClientesOTDistri (NumeroVenta INT);
CREATE TABLE IF NOT EXISTS presupuestos (
  codigo INT, formaPago VARCHAR(60), fecha DATETIME, fechaEmision DATETIME, referencia VARCHAR(60),
  observaciones VARCHAR(255), facturaElectronica BOOLEAN NOT NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS facturas_emitidas (codigoVenta INT);

-- Delivery notes (CrearListadoNotaEntrega): budgets read the history tables.
CREATE TABLE IF NOT EXISTS NotasEntrega (
  idVenta INT, porcentajeIRPF DOUBLE, baseDctoGlobal DOUBLE, baseIGIC DOUBLE, porcentajeIGIC DOUBLE,
  porcentajeRecargoFinanciero DOUBLE, precioBaseRecargoFinanciero DOUBLE,
  importePortes DOUBLE NOT NULL DEFAULT 0, idFactura INT, nombreCliente VARCHAR(100),
  cabeceraNotaEntrega VARCHAR(100), fecha DATETIME, observVentas VARCHAR(255),
  dctoPP_importe DOUBLE NOT NULL DEFAULT 0, dctoPP_base DOUBLE NOT NULL DEFAULT 0, dctoPP_porcentaje DOUBLE,
  vencimientoRepresentantes VARCHAR(60), idPlazoPago INT, idContacto INT, dir_envio VARCHAR(150),
  idClienteDireccionEnvio INT, desgloseIVA BOOLEAN NOT NULL DEFAULT 0, validezPresupuesto VARCHAR(60),
  formaPago VARCHAR(60), modoPago VARCHAR(40), banco VARCHAR(60), telefono VARCHAR(20), iban VARCHAR(40),
  swift VARCHAR(20), fax VARCHAR(20), email VARCHAR(100), web VARCHAR(100), ncc VARCHAR(40), ncc2 VARCHAR(40),
  texto_alternativo_forma VARCHAR(100), texto_alternativo_banco VARCHAR(100), ibanBanco VARCHAR(40),
  swiftBanco VARCHAR(20), emailBanco VARCHAR(100), webBanco VARCHAR(100), nccBanco VARCHAR(40), ncc2Banco VARCHAR(40)
);
CREATE TABLE IF NOT EXISTS NotasEntregaHistorico LIKE NotasEntrega;

CREATE TABLE IF NOT EXISTS LineasNotasEntrega (
  idVenta INT, idCliente INT, tiendaCliente INT, linea VARCHAR(20), idMaterial VARCHAR(40),
  descripcion VARCHAR(100), observacionesLinea VARCHAR(255), unidades DOUBLE, medidaVenta DOUBLE,
  precio DOUBLE, precio_sin_iva DOUBLE, precio_kilo_sin_iva DOUBLE, descuentoLinea DOUBLE,
  importeDescuentoLinea DOUBLE, precioFinal DOUBLE, importeIVALinea DOUBLE, precioSinIVATrasDto DOUBLE,
  importeDtoPieza DOUBLE, importeDtoPeso DOUBLE, precioTrasDtoPieza DOUBLE, precioTrasDtoPeso DOUBLE,
  idEscandallo INT, idAlbaranEntrada INT, importePortes DOUBLE NOT NULL DEFAULT 0, medidas_ancho DOUBLE,
  medidas_ancho_cm DOUBLE, medidas_largo DOUBLE, temporada VARCHAR(20), numCajas INT, alto VARCHAR(20),
  variedad VARCHAR(40), porcentajeIGIC DOUBLE NOT NULL DEFAULT 0, idFormaVenta INT NOT NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS LineasNotasEntregaHistorico LIKE LineasNotasEntrega;

CREATE TABLE IF NOT EXISTS DatosEnvioVenta (
  idVenta INT, formaPago VARCHAR(60), iban VARCHAR(40), swift VARCHAR(20), web VARCHAR(100),
  banco VARCHAR(60), telefono VARCHAR(20), email VARCHAR(100), fax VARCHAR(20), modoPago VARCHAR(40)
);

-- Workshop work orders (CrearListadoOrdenTrabajo); 1 is Configuracion.NumEmpresa.
CREATE TABLE IF NOT EXISTS Ventas1 (
  NumVenta INT, CodCliente INT, Tienda INT, CodGestion VARCHAR(40), NomArt VARCHAR(100),
  NumSerieLc VARCHAR(40), Vehiculo VARCHAR(60), Fecha DATETIME, Hora VARCHAR(10), TipoVenta INT,
  precio DOUBLE, Total DOUBLE, BaseImpo DOUBLE, TotalImpuesto1 DOUBLE, TotalImpuesto2 DOUBLE,
  Irpf DOUBLE NOT NULL DEFAULT 0, Tipoiva DOUBLE, TipoIva2 DOUBLE, TipoIrpf DOUBLE, DocAsociado VARCHAR(40),
  Seccion INT, UnidadEntrada VARCHAR(20), Empleado INT, Matricula VARCHAR(20)
);
-- LineasLC1's notes (a sale's order lines) read Fecha, Campos, TotalImpuesto2 and descripcion.
CREATE TABLE IF NOT EXISTS LineasPres1 (
  NumVenta INT, NumLinea INT, Cantidad DOUBLE, precio DOUBLE, Total DOUBLE, Estado BOOLEAN, CodCliente INT,
  Tienda INT, Fecha DATETIME, Campos VARCHAR(100), TotalImpuesto2 DOUBLE, descripcion VARCHAR(100)
);
CREATE TABLE IF NOT EXISTS LineasLC1 LIKE LineasPres1;
CREATE TABLE IF NOT EXISTS Empleados (cod_Empleados INT, nombre VARCHAR(60), apellido1 VARCHAR(60), activo INT);
CREATE TABLE IF NOT EXISTS Seccion (id_Seccion INT, Descripcion_seccion VARCHAR(60));
CREATE TABLE IF NOT EXISTS Talleres (cod_taller INT, Descripcion_seccion VARCHAR(60));
CREATE TABLE IF NOT EXISTS cdgCli (
  CodCliente INT, Tienda INT, CobPortes DOUBLE, ImportePortesFijo DOUBLE, IdVehiculo INT NOT NULL DEFAULT 0,
  NumBastidor VARCHAR(40), NumSerie VARCHAR(40), Telefono VARCHAR(20), CodigoPostal VARCHAR(10),
  Domicilio VARCHAR(150), FechaMatriculacion VARCHAR(20), Modelo VARCHAR(60), Km VARCHAR(20),
  CodSeguridad VARCHAR(40), nSerie INT NOT NULL DEFAULT 0, Garantia VARCHAR(60), CajaFuerte INT,
  DescripcionComercial VARCHAR(100), MovilPresupuesto VARCHAR(20)
);

-- Footer remarks of the listings (CrearListaObservaciones).
CREATE TABLE IF NOT EXISTS configuracionticket (
  con_campo VARCHAR(60), con_texto TEXT, id VARCHAR(40), campoAux1 VARCHAR(100)
);
-- The company: its remarks, and the header fields of the ticket designer (named as its boxes).
CREATE TABLE IF NOT EXISTS Empresa (
  EMP_OBSERVACIONES VARCHAR(255) NOT NULL DEFAULT '', ct_datos_0 VARCHAR(100), ct_datos_1 VARCHAR(40),
  ct_datos_3 VARCHAR(150), ct_datos_4 VARCHAR(60), ct_datos_5 VARCHAR(60), ct_datos_6 VARCHAR(40),
  ct_datos_7 VARCHAR(100)
);

-- Ticket design (Imprimir, frm_DiseñoTicket): one row per ticket line.
CREATE TABLE IF NOT EXISTS tbDiseñoTicket (NumLinea INT, CamposTickets VARCHAR(255));

-- Printer setup (frm_Impresoras, frmAltaImpresoras) and the screen theme (Redimensionar.Colorear).
CREATE TABLE IF NOT EXISTS config_TPV_pcs (
  disco VARCHAR(100), Terminal VARCHAR(40), idProceso VARCHAR(20), actualizado INT NOT NULL DEFAULT 0
);
CREATE TABLE IF NOT EXISTS Impresoras (
  NombreImpresora VARCHAR(100), terminal VARCHAR(40), sTipoImpresora VARCHAR(20), iTipoImpresora INT,
  iModeloImpresora INT, sTipoLetra VARCHAR(20), fechaUltAct DATETIME, NumCaracteres INT
);
CREATE OR REPLACE VIEW config_TPV_impresoras AS
  SELECT NombreImpresora, iModeloImpresora, iTipoImpresora, sTipoLetra, sTipoImpresora, terminal FROM Impresoras;
CREATE TABLE IF NOT EXISTS config_TPV_restaurantes (Bandera VARCHAR(100), cliente INT, tienda INT);
CREATE TABLE IF NOT EXISTS ColoresPantalla (
  disco VARCHAR(100), proc VARCHAR(100), Fondo INT, Barras INT, Foco INT, Letra INT, Nieto INT,
  TextBox INT, Zoom2 INT
);

-- Ticket designers (frm_DiseñoTicket, frm_DisTicketOnOff, frmProteccionDatos).
CREATE TABLE IF NOT EXISTS Impresora (
  Impresora VARCHAR(100), NumLineasMaxTicket INT, Caracteres INT, Tamano VARCHAR(20),
  Logotipo VARCHAR(100), LogotipoTicket VARCHAR(100), CodBarras VARCHAR(1) DEFAULT 'N'
);
-- frm_DiseñoTicket opens with the lines that its Guardar writes to tbDiseñoTicket.
DROP TABLE IF EXISTS LineasImpresora;
CREATE OR REPLACE VIEW LineasImpresora AS SELECT NumLinea AS id, CamposTickets AS Linea FROM tbDiseñoTicket;
CREATE TABLE IF NOT EXISTS tbNumLineas (NumLineas INT);
CREATE TABLE IF NOT EXISTS serverconfig (EmpresaCabecera VARCHAR(100));
CREATE TABLE IF NOT EXISTS datosCalculosVarios (campo VARCHAR(60), importe DOUBLE);
CREATE TABLE IF NOT EXISTS tablaempresa (CodigoQR VARCHAR(255));
CREATE TABLE IF NOT EXISTS VALES (FECHA DATE);
CREATE TABLE IF NOT EXISTS ConfigDisTicket (CODIGO INT AUTO_INCREMENT PRIMARY KEY, Nota1 VARCHAR(255) DEFAULT '');
CREATE TABLE IF NOT EXISTS ConfiguracionPV (Clave VARCHAR(40), Valor VARCHAR(255));
CREATE TABLE IF NOT EXISTS ConfiguracionLocal (NumDecimales INT);
CREATE TABLE IF NOT EXISTS LogoPV (Imagen VARCHAR(255));
CREATE TABLE IF NOT EXISTS LogoPVParametros (Imagen INT, Alto INT, Posicion INT);
-- Each "Guardar Diseño" adds a row; UltimoDisenoPV gives the header lines of the latest one.
CREATE TABLE IF NOT EXISTS ParametrosPV (
  Linea1 VARCHAR(255), Linea2 VARCHAR(255), Linea3 VARCHAR(255), Linea4 VARCHAR(255),
  Linea5 VARCHAR(255), Linea6 VARCHAR(255), Linea7 VARCHAR(255), Linea8 VARCHAR(255),
  NombreTicket VARCHAR(100), NombreEmpleado VARCHAR(100), NombreCliente VARCHAR(100), DNI VARCHAR(100),
  Telefono VARCHAR(100), DireccionEnvio VARCHAR(100), VerPrecioUnitario BOOLEAN, VerTotalEnLetras BOOLEAN,
  FormaPago VARCHAR(100), ImpuestosIncluidos VARCHAR(100), Gracias VARCHAR(100), ComentarioFinal VARCHAR(255),
  Uds VARCHAR(20), Descripcion VARCHAR(40), PUnit VARCHAR(20), Total VARCHAR(20), TotalFinal VARCHAR(20),
  Entrega VARCHAR(20), Cambio VARCHAR(20), NombreImpuesto VARCHAR(20), Base VARCHAR(20), Cuota VARCHAR(20),
  NumeroLineas VARCHAR(10), Negrita BOOLEAN, VerDesglose BOOLEAN, VerSubTotal BOOLEAN,
  VerCodigoBarrasDescripcion BOOLEAN, VerVariasLineasDescripcion BOOLEAN, Poblacion VARCHAR(100),
  Id INT AUTO_INCREMENT PRIMARY KEY
);
CREATE OR REPLACE VIEW UltimoDisenoPV AS
  SELECT 0 AS NumLinea, Linea1 AS CamposTickets FROM ParametrosPV WHERE Id = (SELECT MAX(Id) FROM ParametrosPV)
  UNION ALL SELECT 1, Linea2 FROM ParametrosPV WHERE Id = (SELECT MAX(Id) FROM ParametrosPV)
  UNION ALL SELECT 2, Linea3 FROM ParametrosPV WHERE Id = (SELECT MAX(Id) FROM ParametrosPV)
  UNION ALL SELECT 3, Linea4 FROM ParametrosPV WHERE Id = (SELECT MAX(Id) FROM ParametrosPV)
  UNION ALL SELECT 4, Linea5 FROM ParametrosPV WHERE Id = (SELECT MAX(Id) FROM ParametrosPV)
  UNION ALL SELECT 5, Linea6 FROM ParametrosPV WHERE Id = (SELECT MAX(Id) FROM ParametrosPV)
  UNION ALL SELECT 6, Linea7 FROM ParametrosPV WHERE Id = (SELECT MAX(Id) FROM ParametrosPV)
  UNION ALL SELECT 7, Linea8 FROM ParametrosPV WHERE Id = (SELECT MAX(Id) FROM ParametrosPV);
-- frm_DisTicketOnOff opens with the design it saved: Empresas is the latest ParametrosPV row under the
-- names its load reads (the header lines in load order; the company's data is the first row), and
-- ComentariosExtra and Protecciones are the barcode and data-protection switches it saved in ConfiguracionPV.
DROP TABLE IF EXISTS Empresas, ComentariosExtra, Protecciones;
CREATE OR REPLACE VIEW Empresas AS
  SELECT Linea1 AS NombreEmpresa, Linea2 AS DireccionEmpresa, Linea3 AS PoblacionEmpresa, Linea4 AS ProvinciaEmpresa,
    Linea5 AS CifEmpresa, Linea6 AS WebEmpresa, Linea7 AS TelefonoEmpresa, Linea8 AS EmailEmpresa,
    VerDesglose AS Desglose, VerSubTotal AS MostrarSubTotal, VerCodigoBarrasDescripcion AS CodigoBarras_Descripcion,
    VerVariasLineasDescripcion AS VariasLineasDesc, NombreTicket AS Comentario_Empleado,
    NombreEmpleado AS Comentario_Empleado_Textos, NombreCliente AS Comentario_Cliente, DNI AS Comentario_DNI,
    DireccionEnvio AS Comentario_Direccion, Poblacion AS Comentario_Poblacion, VerPrecioUnitario AS MostrarPUnit,
    VerTotalEnLetras AS Imprimir_Cantidad_Literal, FormaPago AS Forma_Pago, ImpuestosIncluidos AS Impuestos_Incluidos,
    Gracias AS Despedida, ComentarioFinal AS Comentario_Fin_Factura, Uds, Descripcion AS Concepto, PUnit AS P_Unit,
    Total AS Importe, TotalFinal AS Importe_Final_Col, Entrega AS Entregado, Cambio, NombreImpuesto AS Nombre_Impuesto,
    Base AS Base_Imponible, Cuota, IFNULL(NumeroLineas, '0') AS NumeroLineas, NULL AS DatosEmpresa_Online
  FROM ParametrosPV WHERE Id = (SELECT MAX(Id) FROM ParametrosPV);
CREATE OR REPLACE VIEW ComentariosExtra AS
  SELECT Valor AS Comentario FROM ConfiguracionPV WHERE Clave = 'CODIGO_BARRAS' AND Valor = 'SI';
CREATE OR REPLACE VIEW Protecciones AS
  SELECT 'Protección_Datos' AS Nombre_BandaMagnetica, TRUE AS Activo FROM ConfiguracionPV
  WHERE Clave = 'PROTECCION_DATOS' AND Valor = 'SI';

-- Cash drawer and paper cut (frm_ConfCajetin).
CREATE TABLE IF NOT EXISTS TERMINAL_ENLAZADO (VALOR_ENLAZADO VARCHAR(100), NOMBRE_TERMINAL VARCHAR(40));
CREATE TABLE IF NOT EXISTS Cajetin (Codigo_Empresa INT, Puerto VARCHAR(60), Comando VARCHAR(60), `Tamaño` VARCHAR(100));
CREATE TABLE IF NOT EXISTS conf (prgcod VARCHAR(40), val VARCHAR(100));
CREATE TABLE IF NOT EXISTS impresoracorteparcial (
  IdTerminal VARCHAR(40), puerto VARCHAR(10), Comando VARCHAR(60), PasswordPuerto VARCHAR(60)
);
