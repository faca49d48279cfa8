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
