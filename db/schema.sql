-- Tables of databases lannenex and lannenexadministrativo, as the SQL in src/ reads and writes them.
-- Loaded by db/setup.sh; safe to load again (CREATE TABLE IF NOT EXISTS).
-- Types come from how the code uses each column: status TINYINT NOT NULL DEFAULT 1, other flags 0,
-- ids NULL unless keys. To add a column, add it to its CREATE TABLE: setup.sh rebuilds the
-- databases when a db/*.sql file has changed since the last load.

CREATE DATABASE IF NOT EXISTS lannenex DEFAULT CHARACTER SET utf8;
USE lannenex;

CREATE TABLE IF NOT EXISTS actualizacion (
  id_actualizacion INT NOT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  tipo CHAR(1) NULL DEFAULT '',
  version VARCHAR(20) NULL DEFAULT '',
  PRIMARY KEY (id_actualizacion)
);

CREATE TABLE IF NOT EXISTS actualizacionsucursal (
  id_actualizacion INT NOT NULL,
  id_sucursal INT NOT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_actualizacion, id_sucursal)
);

CREATE TABLE IF NOT EXISTS anticipos (
  id_anticipos INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  anticipo DECIMAL(12,2) NULL DEFAULT 0,
  detalles TEXT NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_pedidoespecial INT NULL DEFAULT NULL,
  id_pedidoespecialsucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_tipopagoventa INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuarioactualiza INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  id_usuariosucursalactualiza INT NULL DEFAULT NULL,
  idunico VARCHAR(32) NULL DEFAULT '',
  oxxo TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_anticipos),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS area (
  id_area INT NOT NULL,
  id_sucursalproveedor INT NULL DEFAULT NULL,
  PRIMARY KEY (id_area)
);

CREATE TABLE IF NOT EXISTS articulo (
  id_articulo INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  clave VARCHAR(30) NULL DEFAULT '',
  cobro TINYINT NULL DEFAULT 0,
  compraproveedorsuc TINYINT NULL DEFAULT 0,
  compuesto TINYINT NULL DEFAULT 0,
  consumo DECIMAL(14,4) NULL DEFAULT 0,
  costo DECIMAL(12,2) NULL DEFAULT 0,
  descripcion_ticket VARCHAR(100) NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_familia INT NULL DEFAULT NULL,
  id_linea INT NULL DEFAULT NULL,
  id_tipoarticulo INT NULL DEFAULT 0,
  id_tipoinventario INT NULL DEFAULT 0,
  id_tipomedidaarticulo INT NULL DEFAULT NULL,
  id_unidad INT NULL DEFAULT NULL,
  identificador VARCHAR(30) NULL DEFAULT '',
  imagen LONGBLOB NULL DEFAULT NULL,
  nombre VARCHAR(100) NULL DEFAULT '',
  orden INT NULL DEFAULT 0,
  orden_ticket VARCHAR(100) NULL DEFAULT '',
  paracambio TINYINT NULL DEFAULT 0,
  precioventa DECIMAL(12,2) NULL DEFAULT NULL,
  produccion TINYINT NULL DEFAULT 0,
  produccionsucursal TINYINT NULL DEFAULT 0,
  puntos DECIMAL(10,2) NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  venta TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_articulo)
);

CREATE TABLE IF NOT EXISTS articuloconversion (
  id_articuloconversion INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_articuloconvertir INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_articuloconversion)
);

CREATE TABLE IF NOT EXISTS articulodetalle (
  id_articulo INT NOT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  id_familia INT NULL DEFAULT NULL,
  id_tipoarticulo INT NULL DEFAULT NULL,
  id_tipoinventario INT NULL DEFAULT NULL,
  preciocompra DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_articulo)
);

CREATE TABLE IF NOT EXISTS articuloinventariosucursal (
  id_articulo INT NOT NULL,
  id_sucursalinventario INT NOT NULL,
  reporte TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_articulo, id_sucursalinventario)
);

CREATE TABLE IF NOT EXISTS articuloporsucursal (
  id_articulo INT NOT NULL,
  id_sucursal INT NOT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_articulo, id_sucursal)
);

CREATE TABLE IF NOT EXISTS articulopreciosucursal (
  id_articulo INT NOT NULL,
  id_sucursal INT NOT NULL,
  preciocompra DECIMAL(12,2) NULL DEFAULT 0,
  precioventa DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_articulo, id_sucursal)
);

CREATE TABLE IF NOT EXISTS articulopronosticos (
  id_articulopronosticos INT NOT NULL,
  disponible DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_articulopronosticos)
);

CREATE TABLE IF NOT EXISTS articuloproveedor (
  id_proveedor INT NOT NULL,
  id_articulo INT NOT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_proveedor, id_articulo)
);

CREATE TABLE IF NOT EXISTS articuloproveedorprecio (
  id_proveedor INT NOT NULL,
  id_articulo INT NOT NULL,
  precio DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_proveedor, id_articulo)
);

CREATE TABLE IF NOT EXISTS articulorango (
  id_articulo INT NOT NULL,
  id_unidad INT NULL DEFAULT NULL,
  rango DECIMAL(14,4) NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_articulo)
);

CREATE TABLE IF NOT EXISTS articulorangosucursal (
  id_articulorangosucursal INT NOT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_unidad INT NULL DEFAULT NULL,
  rango DECIMAL(14,4) NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_articulorangosucursal)
);

CREATE TABLE IF NOT EXISTS articulosunidadesventa (
  id_articulosunidadesventa INT NOT NULL,
  cantidadentrada DECIMAL(14,4) NULL DEFAULT 0,
  id_articulo INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_unidadentradaprincipal INT NULL DEFAULT NULL,
  id_unidadentradasecundario INT NULL DEFAULT NULL,
  rangoentrada DECIMAL(14,4) NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_articulosunidadesventa)
);

CREATE TABLE IF NOT EXISTS asistencias (
  id_asistencia INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  descanso TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  hora_entrada DATETIME NULL DEFAULT NULL,
  hora_salida DATETIME NULL DEFAULT NULL,
  horario_entrada TIME NULL DEFAULT NULL,
  horario_salida TIME NULL DEFAULT NULL,
  horasxcubrir DECIMAL(14,4) NULL DEFAULT 0,
  id_empleado INT NULL DEFAULT NULL,
  id_empleadosucursal INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  retardo TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_asistencia)
);

CREATE TABLE IF NOT EXISTS asistencias_repartidores (
  id_asistencias_repartidores INT NOT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  hora_salida DATETIME NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_asistencias_repartidores)
);

CREATE TABLE IF NOT EXISTS auditoria (
  fechaalta DATETIME NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  movimiento TEXT NULL DEFAULT '',
  sistema VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  ventana VARCHAR(100) NULL DEFAULT '',
  id_auditoria INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_auditoria)
);

CREATE TABLE IF NOT EXISTS aumentopedido (
  id_festivo INT NOT NULL AUTO_INCREMENT,
  fecha_festivo DATE NULL DEFAULT NULL,
  fecha_fin DATE NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_area INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_festivo)
);

CREATE TABLE IF NOT EXISTS aumentopedido_detalle (
  aumento DECIMAL(14,4) NULL DEFAULT 0,
  id_articulo INT NULL DEFAULT NULL,
  id_festivo INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  tipoaumento VARCHAR(100) NULL DEFAULT '',
  id_aumentopedido_detalle INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_aumentopedido_detalle)
);

CREATE TABLE IF NOT EXISTS autorizaciones (
  descripcion TEXT NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  folioconsulta VARCHAR(100) NULL DEFAULT '',
  forma VARCHAR(100) NULL DEFAULT '',
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuarioautoriza INT NULL DEFAULT NULL,
  id_usuarioautorizasucursal INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  id_autorizaciones INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_autorizaciones)
);

CREATE TABLE IF NOT EXISTS aviso (
  id_aviso INT NOT NULL,
  id_sucursal INT NOT NULL,
  aviso TEXT NULL DEFAULT '',
  fecha_fin DATE NULL DEFAULT NULL,
  fecha_inicio DATE NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  tipo TINYINT NULL DEFAULT 0,
  titulo VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_aviso, id_sucursal)
);

CREATE TABLE IF NOT EXISTS aviso_detalle (
  fechaleido DATETIME NULL DEFAULT NULL,
  id_aviso INT NULL DEFAULT NULL,
  id_avisosucursal INT NULL DEFAULT NULL,
  id_empleado INT NULL DEFAULT NULL,
  id_empleadosucursal INT NULL DEFAULT NULL,
  leido TINYINT NULL DEFAULT 0,
  quitar TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  id_aviso_detalle INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_aviso_detalle)
);

CREATE TABLE IF NOT EXISTS bitacora (
  accion TEXT NULL DEFAULT '',
  fecha DATETIME NULL DEFAULT NULL,
  id_registro INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  tabla VARCHAR(100) NULL DEFAULT '',
  usuario VARCHAR(100) NULL DEFAULT '',
  id_bitacora INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_bitacora)
);

CREATE TABLE IF NOT EXISTS caja (
  id_caja INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  cajainicio DECIMAL(12,2) NULL DEFAULT 0,
  corte TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechacorte DATETIME NULL DEFAULT NULL,
  id_autoriza INT NULL DEFAULT NULL,
  id_autorizasucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  totalconsumos DECIMAL(12,2) NULL DEFAULT 0,
  totalcortesias DECIMAL(12,2) NULL DEFAULT 0,
  totalmostrador DECIMAL(12,2) NULL DEFAULT 0,
  totaltelefono DECIMAL(12,2) NULL DEFAULT 0,
  totaltodopagado DECIMAL(12,2) NULL DEFAULT 0,
  PRIMARY KEY (id_caja),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS cajamovimiento (
  id_movimientocaja INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_autoriza INT NULL DEFAULT NULL,
  id_autorizasucursal INT NULL DEFAULT NULL,
  id_caja INT NULL DEFAULT NULL,
  id_cajasucursal INT NULL DEFAULT NULL,
  id_cajaturno INT NULL DEFAULT NULL,
  id_cajaturnosucursal INT NULL DEFAULT NULL,
  id_tipomovimientocaja INT NULL DEFAULT NULL,
  id_tipoventa INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_movimientocaja),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS cajaturno (
  id_cajaturno INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  diferencia DECIMAL(12,2) NULL DEFAULT 0,
  diferenciantb DECIMAL(12,2) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  finturno TINYINT NULL DEFAULT 0,
  horafinturno DATETIME NULL DEFAULT NULL,
  id_autoriza INT NULL DEFAULT NULL,
  id_autorizasucursal INT NULL DEFAULT NULL,
  id_caja INT NULL DEFAULT NULL,
  id_cajasucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  operacion_terminal VARCHAR(50) NULL DEFAULT '',
  punteroinicial DECIMAL(12,2) NULL DEFAULT 0,
  punteroinicialntb DECIMAL(12,2) NULL DEFAULT 0,
  retiropuntero TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  totalretiros DECIMAL(12,2) NULL DEFAULT 0,
  totalretirosntb DECIMAL(12,2) NULL DEFAULT 0,
  totalsistema DECIMAL(12,2) NULL DEFAULT 0,
  totalsistemantb DECIMAL(12,2) NULL DEFAULT 0,
  ultimoretiro TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_cajaturno),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS catalogos (
  id_catalogos INT NOT NULL,
  administrativo TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_catalogos)
);

CREATE TABLE IF NOT EXISTS ciudad (
  id_ciudad INT NOT NULL,
  ciudad VARCHAR(100) NULL DEFAULT '',
  id_estado INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_ciudad)
);

CREATE TABLE IF NOT EXISTS cliente (
  id_cliente INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  apellido VARCHAR(100) NULL DEFAULT NULL,
  calle VARCHAR(100) NULL DEFAULT NULL,
  comentario TEXT NULL DEFAULT '',
  detalles TEXT NULL DEFAULT NULL,
  email VARCHAR(100) NULL DEFAULT '',
  extension VARCHAR(100) NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_clienteremoto INT NULL DEFAULT NULL,
  id_clientesucursal INT NULL DEFAULT NULL,
  id_colonia INT NULL DEFAULT NULL,
  id_coloniasucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_telefono INT NULL DEFAULT NULL,
  id_telefonosucursal INT NULL DEFAULT NULL,
  interior VARCHAR(100) NULL DEFAULT NULL,
  nombre VARCHAR(100) NULL DEFAULT NULL,
  numero VARCHAR(100) NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  telefono VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_cliente),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS cliente_app (
  id_clienteremoto INT NOT NULL,
  id_sucursal INT NOT NULL,
  calle VARCHAR(100) NULL DEFAULT '',
  comentario TEXT NULL DEFAULT '',
  id_telefonoremoto INT NULL DEFAULT NULL,
  id_telefonosucursal INT NULL DEFAULT NULL,
  nombre VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_clienteremoto, id_sucursal)
);

CREATE TABLE IF NOT EXISTS cliente_web (
  id_cliente_web INT NOT NULL,
  apellido VARCHAR(100) NULL DEFAULT '',
  email VARCHAR(100) NULL DEFAULT '',
  id_sucursal INT NULL DEFAULT NULL,
  nombre VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_cliente_web)
);

CREATE TABLE IF NOT EXISTS clientefactura (
  id_clientefactura INT NOT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  calle VARCHAR(100) NULL DEFAULT '',
  ciudad VARCHAR(100) NULL DEFAULT '',
  colonia VARCHAR(100) NULL DEFAULT '',
  cp VARCHAR(100) NULL DEFAULT '',
  estado VARCHAR(100) NULL DEFAULT '',
  id_cliente INT NULL DEFAULT NULL,
  numeroext VARCHAR(100) NULL DEFAULT '',
  numeroint VARCHAR(100) NULL DEFAULT '',
  razonsocial VARCHAR(100) NULL DEFAULT '',
  rfc VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_clientefactura)
);

CREATE TABLE IF NOT EXISTS codigobarra (
  id_codigobarra INT NOT NULL,
  codigo VARCHAR(100) NULL DEFAULT '',
  id_articulo INT NULL DEFAULT NULL,
  id_lote INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_tipoetiqueta INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_codigobarra)
);

CREATE TABLE IF NOT EXISTS codigobarra_detalle (
  id_codigobarracompone INT NOT NULL,
  codigobarracompone VARCHAR(100) NULL DEFAULT '',
  id_codigobarra INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_codigobarracompone)
);

CREATE TABLE IF NOT EXISTS colonia (
  id_colonia INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  costoenvio DECIMAL(12,2) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_color INT NULL DEFAULT NULL,
  id_cp INT NULL DEFAULT NULL,
  id_cpsucursal INT NULL DEFAULT NULL,
  nombre VARCHAR(100) NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_colonia),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS color (
  id_color INT NOT NULL,
  fondo INT NULL DEFAULT 0,
  fuente INT NULL DEFAULT 0,
  nombre VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_color)
);

CREATE TABLE IF NOT EXISTS compensacion (
  id_compensacion INT NOT NULL,
  id_sucursal INT NOT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechafinal DATE NULL DEFAULT NULL,
  fechainicio DATE NULL DEFAULT NULL,
  id_sucursalcompensacion INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_compensacion, id_sucursal)
);

CREATE TABLE IF NOT EXISTS compensaciondetalle (
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  fechacompensacion DATE NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_compensacion INT NULL DEFAULT NULL,
  id_compensacionsucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_compensaciondetalle INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_compensaciondetalle)
);

CREATE TABLE IF NOT EXISTS compra (
  id_compra INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  descuento DECIMAL(12,2) NULL DEFAULT 0,
  factura VARCHAR(100) NULL DEFAULT '',
  facturado TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechacancela DATETIME NULL DEFAULT NULL,
  folio VARCHAR(100) NULL DEFAULT '',
  id_proveedor INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_tipopagocompra INT NULL DEFAULT NULL,
  id_usuarioactualiza INT NULL DEFAULT NULL,
  id_usuarioalta INT NULL DEFAULT NULL,
  id_usuarioaltasucursal INT NULL DEFAULT NULL,
  id_usuariocancela INT NULL DEFAULT NULL,
  id_usuariocancelasucursal INT NULL DEFAULT NULL,
  iva DECIMAL(12,2) NULL DEFAULT 0,
  observaciones TEXT NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  subtotal DECIMAL(12,2) NULL DEFAULT 0,
  total DECIMAL(12,2) NULL DEFAULT 0,
  PRIMARY KEY (id_compra),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS compradetalle (
  id_compradetalle INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  cantidadtotal DECIMAL(14,4) NULL DEFAULT 0,
  descuento DECIMAL(12,2) NULL DEFAULT 0,
  id_articulo INT NULL DEFAULT NULL,
  id_compra INT NULL DEFAULT NULL,
  id_comprasucursal INT NULL DEFAULT NULL,
  id_iva INT NULL DEFAULT NULL,
  id_tipoarticulo INT NULL DEFAULT NULL,
  id_tipodescuento INT NULL DEFAULT NULL,
  id_unidadcantidad INT NULL DEFAULT NULL,
  id_unidadpieza INT NULL DEFAULT NULL,
  importe DECIMAL(12,2) NULL DEFAULT 0,
  iva DECIMAL(12,2) NULL DEFAULT 0,
  pieza DECIMAL(14,4) NULL DEFAULT 0,
  preciounitario DECIMAL(12,2) NULL DEFAULT 0,
  rango DECIMAL(14,4) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_compradetalle),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS compragasto (
  id_compragasto INT NOT NULL AUTO_INCREMENT,
  descuento DECIMAL(12,2) NULL DEFAULT 0,
  factura VARCHAR(100) NULL DEFAULT '',
  facturado TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechacancela DATETIME NULL DEFAULT NULL,
  fechapago DATE NULL DEFAULT NULL,
  folio VARCHAR(100) NULL DEFAULT '',
  id_proveedor INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_tipopagocompra INT NULL DEFAULT NULL,
  id_usuariocancela INT NULL DEFAULT NULL,
  iva DECIMAL(12,2) NULL DEFAULT 0,
  observaciones TEXT NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  subtotal DECIMAL(12,2) NULL DEFAULT 0,
  total DECIMAL(12,2) NULL DEFAULT 0,
  PRIMARY KEY (id_compragasto)
);

CREATE TABLE IF NOT EXISTS compragastodetalle (
  id_compragastodetalle INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  descuento DECIMAL(12,2) NULL DEFAULT 0,
  id_compragasto INT NULL DEFAULT NULL,
  id_gasto INT NULL DEFAULT NULL,
  id_iva INT NULL DEFAULT NULL,
  id_tipodescuento INT NULL DEFAULT NULL,
  importe DECIMAL(12,2) NULL DEFAULT 0,
  iva DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_compragastodetalle)
);

CREATE TABLE IF NOT EXISTS comprainterna (
  id_comprainterna INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  detalle TEXT NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_usuariocompra INT NULL DEFAULT NULL,
  id_usuariocomprasucursal INT NULL DEFAULT NULL,
  id_ventainterna INT NULL DEFAULT NULL,
  id_ventainternasucursal INT NULL DEFAULT NULL,
  pagototal DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_comprainterna),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS comprainternadetalle (
  id_comprainternadetalle INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  cantidadtotal DECIMAL(14,4) NULL DEFAULT 0,
  id_articulo INT NULL DEFAULT NULL,
  id_codigobarra INT NULL DEFAULT NULL,
  id_comprainterna INT NULL DEFAULT NULL,
  id_comprainternasucursal INT NULL DEFAULT NULL,
  id_lote INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_comprainternadetalle),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS compraprecioarticulo (
  id_compraprecioarticulo INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_proveedor INT NULL DEFAULT NULL,
  id_proveedorsucursal INT NULL DEFAULT NULL,
  preciounitario DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_compraprecioarticulo),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS compraunidad (
  id_compraunidad INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_unidad INT NULL DEFAULT NULL,
  id_unidadpiezas INT NULL DEFAULT NULL,
  piezas DECIMAL(14,4) NULL DEFAULT 0,
  rango DECIMAL(14,4) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_compraunidad)
);

CREATE TABLE IF NOT EXISTS compuestodetalle (
  id_compuestodetalle INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_articulocompuesto INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_compuestodetalle)
);

CREATE TABLE IF NOT EXISTS compuestodetallecambio (
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  id_articulo INT NULL DEFAULT NULL,
  id_compuestodetalle INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_compuestodetallecambio INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_compuestodetallecambio)
);

CREATE TABLE IF NOT EXISTS configuraciones (
  horarecepcion TIME NULL DEFAULT NULL,
  maximotarjeta INT NULL DEFAULT 0,
  porcentajepuntos DECIMAL(5,2) NULL DEFAULT 0
);

CREATE TABLE IF NOT EXISTS configuracionesauditoria (
  id_configuracionesauditoria INT NOT NULL,
  configuracion VARCHAR(100) NULL DEFAULT '',
  valor VARCHAR(1000) NULL DEFAULT '',
  PRIMARY KEY (id_configuracionesauditoria)
);

CREATE TABLE IF NOT EXISTS consultasql (
  id_consultasql INT NOT NULL AUTO_INCREMENT,
  consulta TEXT NULL DEFAULT '',
  enviado TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechaenviado DATETIME NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalenviar INT NULL DEFAULT NULL,
  local TINYINT NULL DEFAULT 0,
  tabla VARCHAR(50) NULL DEFAULT '',
  PRIMARY KEY (id_consultasql)
);

CREATE TABLE IF NOT EXISTS contrarecibo (
  id_contrarecibo INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechapago DATE NULL DEFAULT NULL,
  horarecepcion TIME NULL DEFAULT NULL,
  id_proveedor INT NULL DEFAULT NULL,
  id_sucursalfactura INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  total DECIMAL(12,2) NULL DEFAULT 0,
  PRIMARY KEY (id_contrarecibo)
);

CREATE TABLE IF NOT EXISTS contrarecibodetalles (
  actualizacion DATETIME NULL DEFAULT NULL,
  factura VARCHAR(100) NULL DEFAULT '',
  id_contrarecibo INT NULL DEFAULT NULL,
  id_cuentaporpagar INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  total DECIMAL(12,2) NULL DEFAULT 0,
  id_contrarecibodetalle INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_contrarecibodetalle)
);

CREATE TABLE IF NOT EXISTS correosync (
  alertarmediciones TINYINT NULL DEFAULT 0,
  correo VARCHAR(100) NULL DEFAULT '',
  cortediariofinal TINYINT NULL DEFAULT 0,
  diferenciadinero TINYINT NULL DEFAULT 0,
  diferenciainventario TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  ventasinexistenciasuc TINYINT NULL DEFAULT 0,
  id_correosync INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_correosync)
);

CREATE TABLE IF NOT EXISTS corte (
  id_corte INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  faltante_caja DECIMAL(12,2) NULL DEFAULT 0,
  faltante_tel DECIMAL(12,2) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  gasto DECIMAL(12,2) NULL DEFAULT 0,
  id_caja INT NULL DEFAULT NULL,
  id_cajasuc INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_supervisor INT NULL DEFAULT NULL,
  id_supervisorsuc INT NULL DEFAULT NULL,
  id_usuariocaja INT NULL DEFAULT NULL,
  id_usuariocajasuc INT NULL DEFAULT NULL,
  id_usuariotel INT NULL DEFAULT NULL,
  id_usuariotelsuc INT NULL DEFAULT NULL,
  sobrante_caja DECIMAL(12,2) NULL DEFAULT 0,
  sobrante_tel DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  totalmostrador DECIMAL(12,2) NULL DEFAULT 0,
  totaltelefono DECIMAL(12,2) NULL DEFAULT 0,
  PRIMARY KEY (id_corte),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS cortedetalle (
  id_cortedetalle INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  gasto DECIMAL(12,2) NULL DEFAULT 0,
  id_corte INT NULL DEFAULT NULL,
  id_cortesuc INT NULL DEFAULT NULL,
  id_gasto INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  observacion TEXT NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_cortedetalle),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS cortesia (
  id_cortesia INT NOT NULL,
  id_sucursal INT NOT NULL,
  canjeado TINYINT NULL DEFAULT 0,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  codigo VARCHAR(20) NULL DEFAULT '',
  empresa VARCHAR(100) NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechacanje DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_sucursalcanje INT NULL DEFAULT NULL,
  id_usuarioautoriza INT NULL DEFAULT NULL,
  id_usuarioautorizasucursal INT NULL DEFAULT NULL,
  id_venta INT NULL DEFAULT NULL,
  impreso TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_cortesia, id_sucursal)
);

CREATE TABLE IF NOT EXISTS cortesiasucursal (
  id_cortesia INT NOT NULL,
  id_cortesiasuc INT NOT NULL,
  id_sucursal INT NOT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_cortesia, id_cortesiasuc, id_sucursal)
);

CREATE TABLE IF NOT EXISTS cp (
  id_cp INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  cp VARCHAR(10) NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_ciudad INT NULL DEFAULT NULL,
  id_sucursalalta INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_cp),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS criterios_aceptacion (
  id_criterioaceptacion INT NOT NULL,
  tipo_informe VARCHAR(20) NULL DEFAULT '',
  PRIMARY KEY (id_criterioaceptacion)
);

CREATE TABLE IF NOT EXISTS cuentaporpagar (
  id_cuentaporpagar INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  contrarecibo TINYINT NULL DEFAULT 0,
  descuento DECIMAL(12,2) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechaautoriza DATETIME NULL DEFAULT NULL,
  fechapago DATE NULL DEFAULT NULL,
  id_compra INT NULL DEFAULT NULL,
  id_compragasto INT NULL DEFAULT NULL,
  id_proveedor INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_tipocompra INT NULL DEFAULT NULL,
  id_tipopagocompra INT NULL DEFAULT NULL,
  id_usuarioactualiza INT NULL DEFAULT NULL,
  id_usuarioautoriza INT NULL DEFAULT NULL,
  id_usuariopaga INT NULL DEFAULT NULL,
  importe DECIMAL(12,2) NULL DEFAULT 0,
  iva DECIMAL(12,2) NULL DEFAULT 0,
  pagado TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  total DECIMAL(12,2) NULL DEFAULT 0,
  PRIMARY KEY (id_cuentaporpagar)
);

CREATE TABLE IF NOT EXISTS denominaciones (
  id_denominacion INT NOT NULL,
  denominacion DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_denominacion)
);

CREATE TABLE IF NOT EXISTS denominacionesretiros (
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  denominacionretiro DECIMAL(12,2) NULL DEFAULT 0,
  id_retiro INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_denominacionesretiros INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_denominacionesretiros)
);

CREATE TABLE IF NOT EXISTS departamentos (
  id_departamentos INT NOT NULL,
  correo VARCHAR(255) NULL DEFAULT '',
  nombre VARCHAR(100) NULL DEFAULT '',
  servicio TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_departamentos)
);

CREATE TABLE IF NOT EXISTS descansospendientes (
  id_descansospendiente INT NOT NULL AUTO_INCREMENT,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_empleado INT NULL DEFAULT NULL,
  id_empleadosucursal INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  pendiente TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_descansospendiente)
);

CREATE TABLE IF NOT EXISTS descripciondetalle (
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  descripcion TEXT NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_descripciondetalle INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_descripciondetalle)
);

CREATE TABLE IF NOT EXISTS dias_inhabiles (
  dia VARCHAR(100) NOT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (dia)
);

CREATE TABLE IF NOT EXISTS dias_pronostico (
  id_pronostico INT NOT NULL,
  diapronostico VARCHAR(100) NULL DEFAULT '',
  diasincluye VARCHAR(255) NULL DEFAULT '',
  id_sucursal INT NULL DEFAULT NULL,
  pedidoautomatico TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_pronostico)
);

CREATE TABLE IF NOT EXISTS diasfestivos (
  id_festivo INT NOT NULL,
  fecha_festivo DATE NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_festivo)
);

CREATE TABLE IF NOT EXISTS diasfestivos_detalle (
  id_festivo INT NOT NULL,
  id_articulo INT NOT NULL,
  aumento DECIMAL(14,4) NULL DEFAULT 0,
  esgeneral TINYINT NULL DEFAULT 0,
  tipoaumento VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_festivo, id_articulo)
);

CREATE TABLE IF NOT EXISTS direccion_web (
  calle VARCHAR(100) NULL DEFAULT '',
  colfracc VARCHAR(100) NULL DEFAULT '',
  cp VARCHAR(100) NULL DEFAULT '',
  direccion_principal TINYINT NULL DEFAULT 0,
  etiqueta VARCHAR(100) NULL DEFAULT '',
  id_cliente_web INT NULL DEFAULT NULL,
  id_sis_colonia INT NULL DEFAULT NULL,
  numexterior VARCHAR(100) NULL DEFAULT '',
  numinterior VARCHAR(100) NULL DEFAULT '',
  referencias TEXT NULL DEFAULT '',
  id_direccion_web INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_direccion_web)
);

CREATE TABLE IF NOT EXISTS empleados (
  id_empleado INT NOT NULL,
  id_sucursal INT NOT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  apellido VARCHAR(100) NULL DEFAULT '',
  diadescanso TINYINT NULL DEFAULT 0,
  diadescansoactualizacion DATETIME NULL DEFAULT NULL,
  fechanacimiento DATE NULL DEFAULT NULL,
  id_horario INT NULL DEFAULT NULL,
  id_sucursalactiva INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  image LONGBLOB NULL DEFAULT NULL,
  nombre VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_empleado, id_sucursal)
);

CREATE TABLE IF NOT EXISTS empresa (
  id_empresa INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  calle VARCHAR(100) NULL DEFAULT '',
  ciudad VARCHAR(100) NULL DEFAULT '',
  colonia VARCHAR(100) NULL DEFAULT '',
  cp VARCHAR(100) NULL DEFAULT '',
  estado VARCHAR(100) NULL DEFAULT '',
  exterior VARCHAR(100) NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  interior VARCHAR(100) NULL DEFAULT '',
  observacion TEXT NULL DEFAULT '',
  razon VARCHAR(100) NULL DEFAULT '',
  rfc VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_empresa),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS estado (
  id_estado INT NOT NULL,
  estado VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_estado)
);

CREATE TABLE IF NOT EXISTS faltante (
  id_faltante INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  cobrado TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechacobro DATETIME NULL DEFAULT NULL,
  fechafaltante DATETIME NULL DEFAULT NULL,
  id_compensacion INT NULL DEFAULT NULL,
  id_compensacionsucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_sucursalfaltante INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariocobra INT NULL DEFAULT NULL,
  id_usuariocobrasucursal INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  observacionfaltante TEXT NULL DEFAULT '',
  sobrante TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  tipofaltante TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_faltante),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS faltantedetallepago (
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechacobro DATETIME NULL DEFAULT NULL,
  id_faltante INT NULL DEFAULT NULL,
  id_faltantedetallesucursal INT NULL DEFAULT NULL,
  id_faltantesucursal INT NULL DEFAULT NULL,
  id_tipopagofaltante INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  observacion TEXT NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  id_faltantedetallepago INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_faltantedetallepago)
);

CREATE TABLE IF NOT EXISTS familia (
  id_familia INT NOT NULL,
  bebida TINYINT NULL DEFAULT 0,
  consumo TINYINT NULL DEFAULT 0,
  extra TINYINT NULL DEFAULT 0,
  familia VARCHAR(100) NULL DEFAULT NULL,
  id_linea INT NULL DEFAULT NULL,
  orden VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_familia)
);

CREATE TABLE IF NOT EXISTS forma (
  id_forma INT NOT NULL,
  forma VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_forma)
);

CREATE TABLE IF NOT EXISTS freidoras (
  id_freidora INT NOT NULL AUTO_INCREMENT,
  diasparapedido INT NULL DEFAULT 0,
  fechaproximopedido DATE NULL DEFAULT NULL,
  fechaultimopedido DATE NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  numero INT NULL DEFAULT 0,
  numero_latas_pedir INT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  tamano VARCHAR(20) NULL DEFAULT '',
  PRIMARY KEY (id_freidora)
);

CREATE TABLE IF NOT EXISTS gasto (
  id_gasto INT NOT NULL,
  gasto DECIMAL(12,2) NULL DEFAULT 0,
  PRIMARY KEY (id_gasto)
);

CREATE TABLE IF NOT EXISTS gastosucursal (
  id_gastosucursal INT NOT NULL AUTO_INCREMENT,
  id_sucursalalta INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  gasto DECIMAL(12,2) NULL DEFAULT 0,
  id_caja INT NULL DEFAULT NULL,
  id_cajasucursal INT NULL DEFAULT NULL,
  id_gasto INT NULL DEFAULT NULL,
  id_movimientocaja INT NULL DEFAULT NULL,
  id_movimientocajasucursal INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  observacion TEXT NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_gastosucursal),
  KEY (id_sucursalalta)
);

CREATE TABLE IF NOT EXISTS gruposbottelegram (
  id_gruposbottelegram INT NOT NULL,
  nombre VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  token VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_gruposbottelegram)
);

CREATE TABLE IF NOT EXISTS grupostelegram (
  id_grupotelegram INT NOT NULL,
  id_grupo VARCHAR(30) NULL DEFAULT '',
  id_gruposbottelegram INT NULL DEFAULT NULL,
  nombre VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_grupotelegram)
);

CREATE TABLE IF NOT EXISTS historial_acidez (
  id_historial_acidez INT NOT NULL AUTO_INCREMENT,
  acidez DECIMAL(14,4) NULL DEFAULT 0,
  cambio TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_freidora INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  relleno TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_historial_acidez)
);

CREATE TABLE IF NOT EXISTS historial_descansos (
  diadescanso VARCHAR(100) NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_empleado INT NULL DEFAULT NULL,
  id_empleadosucursal INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_historial_descansos INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_historial_descansos)
);

CREATE TABLE IF NOT EXISTS historial_merma (
  id_historial_merma INT NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechamerma DATETIME NULL DEFAULT NULL,
  id_inventariomovimiento INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuarioautoriza INT NULL DEFAULT NULL,
  observaciones TEXT NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  KEY (id_historial_merma)
);

CREATE TABLE IF NOT EXISTS historial_mermadetalle (
  id_historial_mermadetalle INT NOT NULL AUTO_INCREMENT,
  cantidadmermada DECIMAL(14,4) NULL DEFAULT 0,
  cantidadretirada DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechamerma DATETIME NULL DEFAULT NULL,
  fechamodificacion DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_historial_merma INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuarioautoriza INT NULL DEFAULT NULL,
  id_usuariomodificacion INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_historial_mermadetalle)
);

CREATE TABLE IF NOT EXISTS historialpedidosaceite (
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_freidora INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  tipopedido VARCHAR(30) NULL DEFAULT '',
  id_historialpedidosaceite INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_historialpedidosaceite)
);

CREATE TABLE IF NOT EXISTS hojacortevirtual (
  id_hojacortevirtual INT NOT NULL AUTO_INCREMENT,
  fechaalta DATETIME NULL DEFAULT NULL,
  gasto1 DECIMAL(12,2) NULL DEFAULT 0,
  gasto2 DECIMAL(12,2) NULL DEFAULT 0,
  gasto3 DECIMAL(12,2) NULL DEFAULT 0,
  id_caja INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_usuariocajero INT NULL DEFAULT NULL,
  id_usuariocoordinador INT NULL DEFAULT NULL,
  observaciones TEXT NULL DEFAULT '',
  recoleccionfinalmostrador DECIMAL(12,2) NULL DEFAULT 0,
  recoleccionfinaltelemarketing DECIMAL(12,2) NULL DEFAULT 0,
  retiroefectivomostrador DECIMAL(12,2) NULL DEFAULT 0,
  retiroefectivotelemarketing DECIMAL(12,2) NULL DEFAULT 0,
  totalcortetelemarketing DECIMAL(12,2) NULL DEFAULT 0,
  totalgastos DECIMAL(12,2) NULL DEFAULT 0,
  totalrecoleccionmostrador DECIMAL(12,2) NULL DEFAULT 0,
  PRIMARY KEY (id_hojacortevirtual)
);

CREATE TABLE IF NOT EXISTS horario_detalle (
  d1 TIME NULL DEFAULT NULL,
  d2 TIME NULL DEFAULT NULL,
  d3 TIME NULL DEFAULT NULL,
  d4 TIME NULL DEFAULT NULL,
  d5 TIME NULL DEFAULT NULL,
  d6 TIME NULL DEFAULT NULL,
  d7 TIME NULL DEFAULT NULL,
  horario_tipo TINYINT NULL DEFAULT 0,
  id_horario INT NULL DEFAULT NULL,
  id_horariosucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_horario_detalle INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_horario_detalle)
);

CREATE TABLE IF NOT EXISTS horarios (
  id_horario INT NOT NULL,
  id_sucursal INT NOT NULL,
  horasxcubrir DECIMAL(14,4) NULL DEFAULT 0,
  min_tolerancia INT NULL DEFAULT 0,
  PRIMARY KEY (id_horario, id_sucursal)
);

CREATE TABLE IF NOT EXISTS incidencias_sucursal (
  id_incidencias_sucursal INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  hora_entrada DATETIME NULL DEFAULT NULL,
  hora_salida DATETIME NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_incidencias_sucursal)
);

CREATE TABLE IF NOT EXISTS inventario (
  id_inventario INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  aviso TINYINT NULL DEFAULT 0,
  existencia DECIMAL(14,4) NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_tiposalida INT NULL DEFAULT NULL,
  maximo DECIMAL(14,4) NULL DEFAULT 0,
  maximo_automatico DECIMAL(14,4) NULL DEFAULT 0,
  minimo DECIMAL(14,4) NULL DEFAULT 0,
  minimo_automatico DECIMAL(14,4) NULL DEFAULT 0,
  porcentaje_extra DECIMAL(14,4) NULL DEFAULT 0,
  recordar TINYINT NULL DEFAULT 0,
  reorden DECIMAL(14,4) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_inventario)
);

CREATE TABLE IF NOT EXISTS inventariocompensacion (
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  fechacompensa DATE NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_tipomovimientoinventario INT NULL DEFAULT NULL,
  id_inventariocompensacion INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_inventariocompensacion)
);

CREATE TABLE IF NOT EXISTS inventariofisico (
  id_inventariofisico INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  captura DECIMAL(14,4) NULL DEFAULT NULL,
  costo DECIMAL(12,2) NULL DEFAULT NULL,
  enviado TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  fisico DECIMAL(14,4) NULL DEFAULT 0,
  id_articulo INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  merma DECIMAL(14,4) NULL DEFAULT NULL,
  observacion TEXT NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_inventariofisico),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS inventariomovimiento (
  id_inventariomovimiento INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  detalles TEXT NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_sucursalreferencia INT NULL DEFAULT NULL,
  id_tabla INT NULL DEFAULT NULL,
  id_tipomovimientoinventario INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  tabla VARCHAR(100) NULL DEFAULT NULL,
  PRIMARY KEY (id_inventariomovimiento),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS inventariomovimientodetalle (
  id_inventariomovimientodetalle INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  id_inventariomovimiento INT NULL DEFAULT NULL,
  id_inventariomovimientosucursal INT NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  produccion TINYINT NULL DEFAULT 0,
  conversion TINYINT NULL DEFAULT 0,
  cantidad DECIMAL(14,4) NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_codigobarra INT NULL DEFAULT NULL,
  id_lote INT NULL DEFAULT NULL,
  id_tabla INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  tabla VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_inventariomovimientodetalle),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS inventariomovimientodetalleprecio (
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_compraprecioarticulo INT NULL DEFAULT NULL,
  id_inventariomovimientodetalle INT NULL DEFAULT NULL,
  id_inventariomovimientodetallesucursal INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  movimientoentrada TINYINT NULL DEFAULT 0,
  preciounitario DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  id_inventariomovimientodetalleprecio INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_inventariomovimientodetalleprecio)
);

CREATE TABLE IF NOT EXISTS inventarionegativo (
  actualizacion DATETIME NULL DEFAULT NULL,
  articulo INT NULL DEFAULT 0,
  existente DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_inventariomovimiento INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  observaciones TEXT NULL DEFAULT '',
  utilizado DECIMAL(14,4) NULL DEFAULT 0,
  id_inventarionegativo INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_inventarionegativo)
);

CREATE TABLE IF NOT EXISTS iva (
  id_iva INT NOT NULL,
  iva DECIMAL(12,2) NULL DEFAULT 0,
  PRIMARY KEY (id_iva)
);

CREATE TABLE IF NOT EXISTS linea (
  id_linea INT NOT NULL,
  id_area INT NULL DEFAULT NULL,
  linea VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_linea)
);

CREATE TABLE IF NOT EXISTS log (
  excepcion TEXT NULL DEFAULT '',
  fecha DATETIME NULL DEFAULT NULL,
  forma VARCHAR(100) NULL DEFAULT '',
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  procedimiento TEXT NULL DEFAULT '',
  id_log INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_log)
);

CREATE TABLE IF NOT EXISTS logpinpad (
  fechaalta DATETIME NULL DEFAULT NULL,
  forma VARCHAR(100) NULL DEFAULT '',
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_venta INT NULL DEFAULT NULL,
  m_getaffiliation VARCHAR(100) NULL DEFAULT '',
  m_getauthcode VARCHAR(100) NULL DEFAULT '',
  m_getauthreqdate VARCHAR(100) NULL DEFAULT '',
  m_getauthrespdate VARCHAR(100) NULL DEFAULT '',
  m_getauthresult VARCHAR(100) NULL DEFAULT '',
  m_getbin VARCHAR(100) NULL DEFAULT '',
  m_getcardbrand VARCHAR(100) NULL DEFAULT '',
  m_getcardexpiredate VARCHAR(100) NULL DEFAULT '',
  m_getcardtype VARCHAR(100) NULL DEFAULT '',
  m_getcommconf VARCHAR(100) NULL DEFAULT '',
  m_getcontrolnumber VARCHAR(100) NULL DEFAULT '',
  m_getcustrespdate VARCHAR(100) NULL DEFAULT '',
  m_getentrymode VARCHAR(100) NULL DEFAULT '',
  m_getissuingbank VARCHAR(100) NULL DEFAULT '',
  m_getpan VARCHAR(100) NULL DEFAULT '',
  m_getpaywreference VARCHAR(100) NULL DEFAULT '',
  m_paywcode VARCHAR(100) NULL DEFAULT '',
  m_paywresult VARCHAR(100) NULL DEFAULT '',
  m_text TEXT NULL DEFAULT '',
  procedimiento TEXT NULL DEFAULT '',
  id_logpinpad INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_logpinpad)
);

CREATE TABLE IF NOT EXISTS lote (
  id_lote INT NOT NULL,
  num_lote VARCHAR(50) NULL DEFAULT '',
  PRIMARY KEY (id_lote)
);

CREATE TABLE IF NOT EXISTS medicion (
  id_medicion INT NOT NULL AUTO_INCREMENT,
  agua DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  gas DECIMAL(14,4) NULL DEFAULT 0,
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  luz DECIMAL(14,4) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_medicion)
);

CREATE TABLE IF NOT EXISTS mensajerias (
  id_mensajeria INT NOT NULL,
  mensajeria VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_mensajeria)
);

CREATE TABLE IF NOT EXISTS mensajeticket (
  id_mensajeticket INT NOT NULL,
  mensaje TEXT NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_mensajeticket)
);

CREATE TABLE IF NOT EXISTS mensajeticketsucursal (
  id_mensajeticket INT NOT NULL,
  id_sucursal INT NOT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_mensajeticket, id_sucursal)
);

CREATE TABLE IF NOT EXISTS nivelesproduccion (
  id_nivelesproduccion INT NOT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  id_articulo INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_usuarioactualiza INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_nivelesproduccion)
);

CREATE TABLE IF NOT EXISTS nivelesproducciondetalle (
  capturado DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_nivelesproducciondetalle INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_nivelesproducciondetalle)
);

CREATE TABLE IF NOT EXISTS nominas (
  fecha_fin DATE NULL DEFAULT NULL,
  fecha_inicio DATE NULL DEFAULT NULL,
  id_nominas INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_nominas)
);

CREATE TABLE IF NOT EXISTS ordenservicio (
  id_ordenservicio INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  descripcionejecutado TEXT NULL DEFAULT '',
  descripcionsolicitado TEXT NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  fecharealizacion DATETIME NULL DEFAULT NULL,
  id_departamentos INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_sucursalrealiza INT NULL DEFAULT NULL,
  id_usuarioejecuta INT NULL DEFAULT NULL,
  id_usuariosolicita INT NULL DEFAULT NULL,
  id_usuariosucursalejecuta INT NULL DEFAULT NULL,
  id_usuariosucursalsolicita INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  tiempoejecucion VARCHAR(30) NULL DEFAULT '',
  PRIMARY KEY (id_ordenservicio),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS pedidoautomatico_manual (
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  diapedido TINYINT NULL DEFAULT 0,
  id_articulo INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalpedido INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_pedidoautomatico_manual INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_pedidoautomatico_manual)
);

CREATE TABLE IF NOT EXISTS pedidoconfiguracion (
  id_pedidoconfiguracion INT NOT NULL,
  id_sucursal INT NOT NULL,
  PRIMARY KEY (id_pedidoconfiguracion, id_sucursal)
);

CREATE TABLE IF NOT EXISTS pedidoconfiguraciondetalle (
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  id_articulo INT NULL DEFAULT NULL,
  id_pedidoconfiguracion INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  rango DECIMAL(14,4) NULL DEFAULT 0,
  id_pedidoconfiguraciondetalle INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_pedidoconfiguraciondetalle)
);

CREATE TABLE IF NOT EXISTS pedidoespecial (
  id_pedidoespecial INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  anticipo DECIMAL(12,2) NULL DEFAULT 0,
  callcenter TINYINT NULL DEFAULT 0,
  detalles TEXT NULL DEFAULT '',
  efectivo DECIMAL(12,2) NULL DEFAULT 0,
  entregado TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechaentrega DATETIME NULL DEFAULT NULL,
  id_cliente INT NULL DEFAULT NULL,
  id_clientesucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_sucursalenviar INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuarioactualiza INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  id_usuariosucursalactualiza INT NULL DEFAULT NULL,
  idunico VARCHAR(32) NULL DEFAULT '',
  observaciones TEXT NULL DEFAULT '',
  pagado TINYINT NULL DEFAULT 0,
  pagototal DECIMAL(12,2) NULL DEFAULT 0,
  recordatorio TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  surtido TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_pedidoespecial),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS pedidoespecialdetalle (
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  costo DECIMAL(12,2) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_pedidoespecial INT NULL DEFAULT NULL,
  id_pedidoespecialsucursal INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_usuarioactualiza INT NULL DEFAULT NULL,
  id_usuariosucursalactualiza INT NULL DEFAULT NULL,
  idunico VARCHAR(32) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  id_pedidoespecialdetalle INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_pedidoespecialdetalle)
);

CREATE TABLE IF NOT EXISTS pedidoplaneacion (
  fechaplaneacion DATE NULL DEFAULT NULL,
  id_configuracionpedido INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_pedidoplaneacion INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_pedidoplaneacion)
);

CREATE TABLE IF NOT EXISTS pedidosucursal (
  id_pedidosucursal INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  automatico TINYINT NULL DEFAULT 0,
  enviado TINYINT NULL DEFAULT 0,
  especial TINYINT NULL DEFAULT 0,
  extra TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_sucursalpedido INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  idunico VARCHAR(32) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  supervisor TINYINT NULL DEFAULT 0,
  surtido TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_pedidosucursal),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS pedidosucursaldetalle (
  actualizacion DATETIME NULL DEFAULT NULL,
  articulocantidadextra DECIMAL(14,4) NULL DEFAULT 0,
  articuloextra TINYINT NULL DEFAULT 0,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  cantidadsugerida DECIMAL(14,4) NULL DEFAULT 0,
  enviado TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_pedidosucursal INT NULL DEFAULT NULL,
  id_pedidosucursalsucursal INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_usuarioelimina INT NULL DEFAULT NULL,
  id_usuarioextra INT NULL DEFAULT NULL,
  id_usuariomaximo INT NULL DEFAULT NULL,
  id_usuariomodifica INT NULL DEFAULT NULL,
  idunico VARCHAR(32) NULL DEFAULT '',
  maximo_automatico DECIMAL(14,4) NULL DEFAULT 0,
  porcentaje_extra DECIMAL(14,4) NULL DEFAULT 0,
  rango DECIMAL(14,4) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  supervisor TINYINT NULL DEFAULT 0,
  surtido TINYINT NULL DEFAULT 0,
  total DECIMAL(12,2) NULL DEFAULT 0,
  unidad VARCHAR(50) NULL DEFAULT '',
  id_pedidosucursaldetalle INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_pedidosucursaldetalle)
);

CREATE TABLE IF NOT EXISTS perfil (
  id_perfil INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  detalles TEXT NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_tipousuario INT NULL DEFAULT NULL,
  perfil VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_perfil)
);

CREATE TABLE IF NOT EXISTS perfildetalle (
  id_perfildetalle INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  eliminar TINYINT NULL DEFAULT 0,
  entrar TINYINT NULL DEFAULT 0,
  excel TINYINT NULL DEFAULT 0,
  guardar TINYINT NULL DEFAULT 0,
  id_forma INT NULL DEFAULT NULL,
  id_perfil INT NULL DEFAULT NULL,
  id_ventana INT NULL DEFAULT NULL,
  id_ventanadetalle INT NULL DEFAULT NULL,
  insertar TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_perfildetalle)
);

CREATE TABLE IF NOT EXISTS pinpadlistaerrores (
  id_pinpadlistaerrores INT NOT NULL,
  codigo INT NULL DEFAULT 0,
  PRIMARY KEY (id_pinpadlistaerrores)
);

CREATE TABLE IF NOT EXISTS plataforma (
  id_plataforma INT NOT NULL,
  nombre VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_plataforma)
);

CREATE TABLE IF NOT EXISTS plataforma_articulo_precio (
  id_plataforma INT NOT NULL,
  id_articulo INT NOT NULL,
  porcentaje DECIMAL(14,4) NULL DEFAULT 0,
  precio DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_plataforma, id_articulo)
);

CREATE TABLE IF NOT EXISTS prestamo (
  id_prestamo INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  cobrado TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_usuarioprestamo INT NULL DEFAULT NULL,
  id_usuarioprestamosucursal INT NULL DEFAULT NULL,
  montoprestamo DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_prestamo),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS produccionsucursal (
  id_sucursal INT NOT NULL,
  id_articulo INT NOT NULL,
  cantidadpendiente DECIMAL(14,4) NULL DEFAULT 0,
  cantidadproducida DECIMAL(14,4) NULL DEFAULT 0,
  fechahorapendiente DATETIME NULL DEFAULT NULL,
  PRIMARY KEY (id_sucursal, id_articulo)
);

CREATE TABLE IF NOT EXISTS programacionevento (
  id_programacionevento INT NOT NULL AUTO_INCREMENT,
  anticipo DECIMAL(12,2) NULL DEFAULT 0,
  diaevento DATE NULL DEFAULT NULL,
  direccion TEXT NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_cliente INT NULL DEFAULT NULL,
  id_clientesucursal INT NULL DEFAULT NULL,
  informacion TEXT NULL DEFAULT '',
  paquete VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_programacionevento)
);

CREATE TABLE IF NOT EXISTS promocion (
  id_promocion INT NOT NULL,
  aplicahora TINYINT NULL DEFAULT 0,
  cantidadespecial DECIMAL(14,4) NULL DEFAULT 0,
  cantidadxticket INT NULL DEFAULT 0,
  compraminima DECIMAL(12,2) NULL DEFAULT 0,
  descuento DECIMAL(12,2) NULL DEFAULT 0,
  especial TINYINT NULL DEFAULT 0,
  fechafin DATETIME NULL DEFAULT NULL,
  fechainicio DATE NULL DEFAULT NULL,
  horafin TIME NULL DEFAULT NULL,
  horainicio TIME NULL DEFAULT NULL,
  imagen LONGBLOB NULL DEFAULT NULL,
  ligadoarticulo TINYINT NULL DEFAULT 0,
  mostdom TINYINT NULL DEFAULT 0,
  nombre VARCHAR(100) NULL DEFAULT '',
  precio DECIMAL(12,2) NULL DEFAULT 0,
  solotarjeta TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_promocion)
);

CREATE TABLE IF NOT EXISTS promocionaplica (
  id_articulo INT NULL DEFAULT NULL,
  id_promocion INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_promocionaplica INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_promocionaplica)
);

CREATE TABLE IF NOT EXISTS promociondetalle (
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  id_articulo INT NULL DEFAULT NULL,
  id_promocion INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_promociondetalle INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_promociondetalle)
);

CREATE TABLE IF NOT EXISTS promociondias (
  id_dia TINYINT NULL DEFAULT NULL,
  id_promocion INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_promociondias INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_promociondias)
);

CREATE TABLE IF NOT EXISTS promocionsucursal (
  id_promocion INT NOT NULL,
  id_sucursal INT NOT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_promocion, id_sucursal)
);

CREATE TABLE IF NOT EXISTS proveedor (
  id_proveedor INT NOT NULL,
  factura VARCHAR(100) NULL DEFAULT '',
  folio INT NULL DEFAULT 0,
  homoclave VARCHAR(100) NULL DEFAULT '',
  insumo TINYINT NULL DEFAULT 0,
  nombre VARCHAR(100) NULL DEFAULT '',
  proveedorsucursal TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_proveedor)
);

CREATE TABLE IF NOT EXISTS proyeccionsucursal (
  fechaalta DATETIME NULL DEFAULT NULL,
  fechaproyeccion DATE NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  p20 DECIMAL(14,4) NULL DEFAULT 0,
  p30 DECIMAL(14,4) NULL DEFAULT 0,
  p50 DECIMAL(14,4) NULL DEFAULT 0,
  proyeccion DECIMAL(14,4) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  id_proyeccionsucursal INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_proyeccionsucursal)
);

CREATE TABLE IF NOT EXISTS puntero (
  id_puntero INT NOT NULL AUTO_INCREMENT,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_cajaturno INT NULL DEFAULT NULL,
  id_corte INT NULL DEFAULT 0,
  id_sucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  total DECIMAL(12,2) NULL DEFAULT 0,
  PRIMARY KEY (id_puntero)
);

CREATE TABLE IF NOT EXISTS punterodetalle (
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_denominacion INT NULL DEFAULT NULL,
  id_puntero INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  notebajes TINYINT NULL DEFAULT 0,
  id_punterodetalle INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_punterodetalle)
);

CREATE TABLE IF NOT EXISTS relacionventacolonia (
  fechaalta DATETIME NULL DEFAULT NULL,
  id_colonia INT NULL DEFAULT NULL,
  id_coloniasucursal INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_venta INT NULL DEFAULT NULL,
  id_ventasucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_relacionventacolonia INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_relacionventacolonia)
);

CREATE TABLE IF NOT EXISTS relacionventacortesia (
  fechaalta DATETIME NULL DEFAULT NULL,
  id_cortesia INT NULL DEFAULT NULL,
  id_cortesiasucursal INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_tarjeta INT NULL DEFAULT NULL,
  id_tarjetasucursal INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  id_venta INT NULL DEFAULT NULL,
  id_ventasucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_relacionventacortesia INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_relacionventacortesia)
);

CREATE TABLE IF NOT EXISTS relacionventas (
  fechaalta DATETIME NULL DEFAULT NULL,
  id_tipomedio INT NULL DEFAULT NULL,
  id_venta INT NULL DEFAULT NULL,
  id_relacionventas INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_relacionventas)
);

CREATE TABLE IF NOT EXISTS ruta (
  id_ruta INT NOT NULL,
  id_rutasucursal INT NOT NULL,
  id_usuarioacepta INT NULL DEFAULT NULL,
  id_usuarioaceptasucursal INT NULL DEFAULT NULL,
  PRIMARY KEY (id_ruta, id_rutasucursal)
);

CREATE TABLE IF NOT EXISTS rutadetalle (
  id_rutadetalle INT NOT NULL,
  id_rutadetallesucursal INT NOT NULL,
  codigo VARCHAR(50) NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_ruta INT NULL DEFAULT NULL,
  id_rutasucursal INT NULL DEFAULT NULL,
  PRIMARY KEY (id_rutadetalle, id_rutadetallesucursal)
);

CREATE TABLE IF NOT EXISTS rutadetalleventa (
  actualizacion DATETIME NULL DEFAULT NULL,
  id_rutadetalle INT NULL DEFAULT NULL,
  id_rutadetallesucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_usuarioactualiza INT NULL DEFAULT NULL,
  id_usuarioactualizasucursal INT NULL DEFAULT NULL,
  id_ventainterna INT NULL DEFAULT NULL,
  id_ventainternasucursal INT NULL DEFAULT NULL,
  observacion TEXT NULL DEFAULT '',
  id_rutadetalleventa INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_rutadetalleventa)
);

CREATE TABLE IF NOT EXISTS sucesos (
  id_suceso INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  detalles TEXT NULL DEFAULT '',
  enviado TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  forma VARCHAR(100) NULL DEFAULT '',
  id_criterioaceptacion INT NULL DEFAULT NULL,
  id_motivo INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  procedimiento TEXT NULL DEFAULT '',
  sistema VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_suceso),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS sucesos_motivos (
  id_motivo INT NOT NULL,
  id_tiposuceso INT NULL DEFAULT NULL,
  motivo TEXT NULL DEFAULT '',
  PRIMARY KEY (id_motivo)
);

CREATE TABLE IF NOT EXISTS sucursal (
  id_sucursal INT NOT NULL,
  activa TINYINT NULL DEFAULT 0,
  calle VARCHAR(100) NULL DEFAULT '',
  clave VARCHAR(20) NULL DEFAULT '',
  horasalida TIME NULL DEFAULT NULL,
  id_colonia INT NULL DEFAULT NULL,
  id_coloniasucursal INT NULL DEFAULT NULL,
  invperpetuo TINYINT NULL DEFAULT 0,
  ip VARCHAR(45) NULL DEFAULT '',
  nombre VARCHAR(100) NULL DEFAULT '',
  numero VARCHAR(100) NULL DEFAULT '',
  numeroint VARCHAR(100) NULL DEFAULT NULL,
  puntero DECIMAL(12,2) NULL DEFAULT 0,
  punterontb DECIMAL(12,2) NULL DEFAULT 0,
  servidor TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  telefono VARCHAR(30) NULL DEFAULT '',
  usapantalla TINYINT NULL DEFAULT 0,
  venta TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS sucursaldetalle (
  id_sucursaldetalle INT NOT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  hora_entrada DATETIME NULL DEFAULT NULL,
  hora_salida DATETIME NULL DEFAULT NULL,
  hora_serviciodomicilio DATETIME NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  num_repartidores INT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_sucursaldetalle)
);

CREATE TABLE IF NOT EXISTS sucursalfactura (
  id_sucursalfactura INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  calle VARCHAR(100) NULL DEFAULT '',
  colonia VARCHAR(100) NULL DEFAULT '',
  cp VARCHAR(100) NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_ciudad INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  numeroext VARCHAR(100) NULL DEFAULT '',
  numeroint VARCHAR(100) NULL DEFAULT '',
  razonsocial VARCHAR(100) NULL DEFAULT '',
  rfc VARCHAR(100) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_sucursalfactura)
);

CREATE TABLE IF NOT EXISTS sucursalfacturadetalle (
  id_sucursal INT NOT NULL,
  id_sucursalfactura INT NOT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_sucursal, id_sucursalfactura)
);

CREATE TABLE IF NOT EXISTS sucursaltarjeta (
  id_sucursaltarjeta INT NOT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  tarjeta TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_sucursaltarjeta)
);

CREATE TABLE IF NOT EXISTS surtido_pedidoautomatico (
  id_sucursal INT NOT NULL,
  domingo TINYINT NULL DEFAULT 0,
  jueves VARCHAR(100) NULL DEFAULT '',
  lunes VARCHAR(100) NULL DEFAULT '',
  martes VARCHAR(100) NULL DEFAULT '',
  miercoles VARCHAR(100) NULL DEFAULT '',
  sabado VARCHAR(100) NULL DEFAULT '',
  viernes VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS tarjetapuntos (
  id_tarjetapuntos INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  clave TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechamovimiento DATETIME NULL DEFAULT NULL,
  id_cliente INT NULL DEFAULT NULL,
  id_clientesucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  movimientos INT NULL DEFAULT 0,
  numero VARCHAR(30) NULL DEFAULT NULL,
  saldo DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_tarjetapuntos),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS tarjetapuntosmovimiento (
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  costo DECIMAL(12,2) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_tarjetapuntos INT NULL DEFAULT NULL,
  id_tarjetapuntossucursal INT NULL DEFAULT NULL,
  id_venta INT NULL DEFAULT NULL,
  id_ventasucursal INT NULL DEFAULT NULL,
  puntoscanjeados DECIMAL(14,4) NULL DEFAULT NULL,
  puntosgenerados DECIMAL(14,4) NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_tarjetapuntosmovimiento INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_tarjetapuntosmovimiento)
);

CREATE TABLE IF NOT EXISTS telefono (
  id_telefono INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_telefonoremoto INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  telefono VARCHAR(100) NULL DEFAULT NULL,
  PRIMARY KEY (id_telefono),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS telefono_app (
  id_telefonoremoto INT NOT NULL,
  id_sucursal INT NOT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  telefono VARCHAR(100) NULL DEFAULT NULL,
  PRIMARY KEY (id_telefonoremoto, id_sucursal)
);

CREATE TABLE IF NOT EXISTS telefono_web (
  id_telefono_web INT NOT NULL,
  id_cliente_web INT NULL DEFAULT NULL,
  telefono VARCHAR(100) NULL DEFAULT '',
  telefono_principal TINYINT NULL DEFAULT 0,
  tipo VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_telefono_web)
);

CREATE TABLE IF NOT EXISTS tiempo (
  id_tiempo INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  bolsa INT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  horapaquete TIME NULL DEFAULT NULL,
  horasalida TIME NULL DEFAULT NULL,
  horaventa TIME NULL DEFAULT NULL,
  horavuelta TIME NULL DEFAULT NULL,
  id_usuariopaquete INT NULL DEFAULT NULL,
  id_usuariopaquetesucursal INT NULL DEFAULT NULL,
  id_usuariorepartidor INT NULL DEFAULT NULL,
  id_usuariorepartidorsucursal INT NULL DEFAULT NULL,
  id_venta INT NULL DEFAULT NULL,
  id_ventasucursal INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_tiempo),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS tiempoproduccion (
  id_articulo INT NOT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  tiempo_produccion INT NULL DEFAULT 0,
  PRIMARY KEY (id_articulo)
);

CREATE TABLE IF NOT EXISTS tipo_suceso (
  id_tiposuceso INT NOT NULL,
  clave VARCHAR(50) NULL DEFAULT '',
  descripcion TEXT NULL DEFAULT '',
  id_criterioaceptacion INT NULL DEFAULT NULL,
  sistema VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_tiposuceso)
);

CREATE TABLE IF NOT EXISTS tipoarticulo (
  id_tipoarticulo INT NOT NULL,
  costo DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  tipo VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_tipoarticulo)
);

CREATE TABLE IF NOT EXISTS tipodescuento (
  id_tipodescuento INT NOT NULL,
  dinero TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_tipodescuento)
);

CREATE TABLE IF NOT EXISTS tipoinventario (
  id_tipoinventario INT NOT NULL,
  dias TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  tipo VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_tipoinventario)
);

CREATE TABLE IF NOT EXISTS tipomedidaarticulo (
  id_tipomedidaarticulo INT NOT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  tipo VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_tipomedidaarticulo)
);

CREATE TABLE IF NOT EXISTS tipomovimientocaja (
  id_tipomovimientocaja INT NOT NULL,
  descripcion TEXT NULL DEFAULT '',
  PRIMARY KEY (id_tipomovimientocaja)
);

CREATE TABLE IF NOT EXISTS tipomovimientoinventario (
  id_tipomovimientoinventario INT NOT NULL,
  ajuste TINYINT NULL DEFAULT 0,
  compra TINYINT NULL DEFAULT 0,
  comprainterna TINYINT NULL DEFAULT 0,
  inventarioinicial TINYINT NULL DEFAULT 0,
  merma TINYINT NULL DEFAULT 0,
  produccion TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  tipo VARCHAR(100) NULL DEFAULT '',
  tipooperacion TINYINT NULL DEFAULT 0,
  traspaso TINYINT NULL DEFAULT 0,
  venta TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_tipomovimientoinventario)
);

CREATE TABLE IF NOT EXISTS tipopagocompra (
  id_tipopagocompra INT NOT NULL,
  contado TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_tipopagocompra)
);

CREATE TABLE IF NOT EXISTS tipopagoventa (
  id_tipopagoventa INT NOT NULL,
  tipo VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_tipopagoventa)
);

CREATE TABLE IF NOT EXISTS tiposalida (
  id_tiposalida INT NOT NULL,
  tipo VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_tiposalida)
);

CREATE TABLE IF NOT EXISTS tipousuario (
  id_tipousuario INT NOT NULL,
  administrativo TINYINT NULL DEFAULT 0,
  cajero TINYINT NULL DEFAULT 0,
  coordinadorsucursal TINYINT NULL DEFAULT 0,
  coordinadorsucursalsuplente TINYINT NULL DEFAULT 0,
  repartidor TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  stimer TINYINT NULL DEFAULT 0,
  supervisor TINYINT NULL DEFAULT 0,
  tipo VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_tipousuario)
);

CREATE TABLE IF NOT EXISTS tipoventa (
  id_tipoventa INT NOT NULL,
  consumo TINYINT NULL DEFAULT 0,
  cortesia TINYINT NULL DEFAULT 0,
  domicilio TINYINT NULL DEFAULT 0,
  mostrador TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  tipo VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_tipoventa)
);

CREATE TABLE IF NOT EXISTS traspasoentrada (
  id_traspasoentrada INT NOT NULL,
  id_sucursal INT NOT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  detalles TEXT NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_sucursalentrada INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_traspasoentrada, id_sucursal)
);

CREATE TABLE IF NOT EXISTS traspasoentradadetalle (
  id_traspasoentradadetalle INT NOT NULL,
  id_sucursal INT NOT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  cantidadtotal DECIMAL(14,4) NULL DEFAULT 0,
  id_articulo INT NULL DEFAULT NULL,
  id_articulosunidadesventa INT NULL DEFAULT NULL,
  id_sucursalentrada INT NULL DEFAULT NULL,
  id_traspasoentrada INT NULL DEFAULT NULL,
  PRIMARY KEY (id_traspasoentradadetalle, id_sucursal)
);

CREATE TABLE IF NOT EXISTS unidad (
  id_unidad INT NOT NULL,
  unidad VARCHAR(100) NULL DEFAULT NULL,
  PRIMARY KEY (id_unidad)
);

CREATE TABLE IF NOT EXISTS usuario (
  id_usuario INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  apellido VARCHAR(100) NULL DEFAULT NULL,
  caja DECIMAL(12,2) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_mensajeria INT NULL DEFAULT NULL,
  id_perfil INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_tipousuario INT NULL DEFAULT NULL,
  nombre VARCHAR(100) NULL DEFAULT NULL,
  password CHAR(32) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  telefonousuario VARCHAR(30) NULL DEFAULT '',
  usuario VARCHAR(50) NULL DEFAULT '',
  PRIMARY KEY (id_usuario),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS usuario_huella (
  id_usuario_huella INT NOT NULL AUTO_INCREMENT,
  actualizacion DATETIME NULL DEFAULT NULL,
  dedo VARCHAR(20) NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  imagen LONGBLOB NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_usuario_huella)
);

CREATE TABLE IF NOT EXISTS usuariosucursal (
  actualizacion DATETIME NULL DEFAULT NULL,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_sucursalalta INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursalalta INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  id_registro INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_registro)
);

CREATE TABLE IF NOT EXISTS valoresretiros (
  id_valoresretiros INT NOT NULL AUTO_INCREMENT,
  fechaalta DATETIME NULL DEFAULT NULL,
  fecharecoleccion DATE NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalalta INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  observacion TEXT NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  totalentregado DECIMAL(12,2) NULL DEFAULT 0,
  totalrecibido DECIMAL(12,2) NULL DEFAULT 0,
  PRIMARY KEY (id_valoresretiros)
);

CREATE TABLE IF NOT EXISTS variablessistemaglobales (
  configuracion VARCHAR(100) NULL DEFAULT '',
  id_sucursalactualiza INT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  valor DECIMAL(14,4) NULL DEFAULT 0,
  id_variablessistemaglobales INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_variablessistemaglobales)
);

CREATE TABLE IF NOT EXISTS venta (
  id_venta INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  alias_cliente VARCHAR(100) NULL DEFAULT NULL,
  armado TINYINT NULL DEFAULT 0,
  descuentopuntos DECIMAL(12,2) NULL DEFAULT 0,
  direccion TEXT NULL DEFAULT '',
  efectivo DECIMAL(12,2) NULL DEFAULT 0,
  esrappi TINYINT NULL DEFAULT 0,
  esventaapp TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_caja INT NULL DEFAULT NULL,
  id_cajasucursal INT NULL DEFAULT NULL,
  id_cajaturno INT NULL DEFAULT NULL,
  id_cajaturnosucursal INT NULL DEFAULT NULL,
  id_cliente INT NULL DEFAULT NULL,
  id_clienteremoto INT NULL DEFAULT NULL,
  id_clientesucursal INT NULL DEFAULT NULL,
  id_plataforma INT NULL DEFAULT 0,
  id_suctodopagado INT NULL DEFAULT NULL,
  id_sucursalenvia INT NULL DEFAULT NULL,
  id_tarjetapuntos INT NULL DEFAULT NULL,
  id_tarjetapuntossucursal INT NULL DEFAULT NULL,
  id_tipopagoventa INT NULL DEFAULT NULL,
  id_tipoventa INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  id_ventaweb INT NULL DEFAULT 0,
  notebajes TINYINT NULL DEFAULT 0,
  observacion TEXT NULL DEFAULT '',
  pagototal DECIMAL(12,2) NULL DEFAULT 0,
  parallevar TINYINT NULL DEFAULT 0,
  pasoporel TINYINT NULL DEFAULT 0,
  pedido_mas_tarde TINYINT NULL DEFAULT 0,
  saldopuntos DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  todopagado TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_venta),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS ventadetalle (
  id_ventadetalle INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  costo DECIMAL(12,2) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_articulopromo INT NULL DEFAULT NULL,
  id_promocion INT NULL DEFAULT NULL,
  id_remoto INT NULL DEFAULT NULL,
  id_venta INT NULL DEFAULT NULL,
  id_ventasucursal INT NULL DEFAULT NULL,
  observacion TEXT NULL DEFAULT NULL,
  produccion TINYINT NULL DEFAULT 0,
  puntos DECIMAL(14,4) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_ventadetalle),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS ventadetallepago (
  actualizacion DATETIME NULL DEFAULT NULL,
  codigoout VARCHAR(100) NULL DEFAULT '',
  comisiontarjeta DECIMAL(12,2) NULL DEFAULT 0,
  detalle TEXT NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_remoto INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_tipopagoventa INT NULL DEFAULT NULL,
  id_venta INT NULL DEFAULT NULL,
  id_ventasucursal INT NULL DEFAULT NULL,
  importe DECIMAL(12,2) NULL DEFAULT 0,
  importereal DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  id_ventadetallepago INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_ventadetallepago)
);

CREATE TABLE IF NOT EXISTS ventadetallesub (
  idventasubdetalle INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  cambio INT NULL DEFAULT 0,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  costo DECIMAL(12,2) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_ventadetalle INT NULL DEFAULT NULL,
  id_ventadetallesucursal INT NULL DEFAULT NULL,
  observacion TEXT NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (idventasubdetalle),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS ventainterna (
  id_ventainterna INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  detalle TEXT NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_sucursalventa INT NULL DEFAULT NULL,
  id_usuariocompra INT NULL DEFAULT NULL,
  id_usuariocomprasucursal INT NULL DEFAULT NULL,
  id_usuarioventa INT NULL DEFAULT NULL,
  id_usuarioventasucursal INT NULL DEFAULT NULL,
  pagototal DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  surtido TINYINT NULL DEFAULT 0,
  traspaso TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_ventainterna),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS ventainternadetalle (
  id_ventainternadetalle INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  cantidadtotal DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_codigobarra INT NULL DEFAULT NULL,
  id_compraprecioarticulo INT NULL DEFAULT NULL,
  id_compraprecioarticulosucursal INT NULL DEFAULT NULL,
  id_lote INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_ventainterna INT NULL DEFAULT NULL,
  id_ventainternadetallesucursal INT NULL DEFAULT NULL,
  id_ventainternasucursal INT NULL DEFAULT NULL,
  preciototal DECIMAL(12,2) NULL DEFAULT 0,
  preciounitario DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_ventainternadetalle),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS ventainternadetalleprecio (
  id_ventainternadetalleprecio INT NOT NULL AUTO_INCREMENT,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_compraprecioarticulo INT NULL DEFAULT NULL,
  id_compraprecioarticulosucursal INT NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_ventainternadetalle INT NULL DEFAULT NULL,
  id_ventainternadetallesucursal INT NULL DEFAULT NULL,
  preciototal DECIMAL(12,2) NULL DEFAULT 0,
  preciounitario DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_ventainternadetalleprecio)
);

CREATE TABLE IF NOT EXISTS ventana (
  id_ventana INT NOT NULL,
  formname VARCHAR(100) NULL DEFAULT '',
  id_catalogo INT NULL DEFAULT NULL,
  principal TINYINT NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_ventana)
);

CREATE TABLE IF NOT EXISTS ventanadetalles (
  id_ventanadetalles INT NOT NULL,
  id_ventana INT NULL DEFAULT NULL,
  nombreobjeto VARCHAR(100) NULL DEFAULT '',
  PRIMARY KEY (id_ventanadetalles)
);

CREATE TABLE IF NOT EXISTS ventatmp (
  id_venta INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  actualizacion DATETIME NULL DEFAULT NULL,
  alias_cliente VARCHAR(100) NULL DEFAULT NULL,
  cobrado TINYINT NULL DEFAULT 0,
  descuentopuntos DECIMAL(12,2) NULL DEFAULT 0,
  detalle TEXT NULL DEFAULT '',
  direccion TEXT NULL DEFAULT '',
  efectivo DECIMAL(12,2) NULL DEFAULT 0,
  enviado_por_telefono TINYINT NULL DEFAULT 0,
  esventaapp TINYINT NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  fechaentrega DATETIME NULL DEFAULT NULL,
  fechaproduccion DATETIME NULL DEFAULT NULL,
  id_caja INT NULL DEFAULT NULL,
  id_cajasucursal INT NULL DEFAULT NULL,
  id_cliente INT NULL DEFAULT NULL,
  id_clienteremoto INT NULL DEFAULT NULL,
  id_clientesucursal INT NULL DEFAULT NULL,
  id_plataforma INT NULL DEFAULT 0,
  id_remoto INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_sucursalenvia INT NULL DEFAULT NULL,
  id_tabla INT NULL DEFAULT NULL,
  id_tablasucursal INT NULL DEFAULT NULL,
  id_tarjetapuntos INT NULL DEFAULT NULL,
  id_tarjetapuntossucursal INT NULL DEFAULT NULL,
  id_tipopagoventa INT NULL DEFAULT NULL,
  id_tipoventa INT NULL DEFAULT NULL,
  id_usuario INT NULL DEFAULT NULL,
  id_usuariosucursal INT NULL DEFAULT NULL,
  id_ventaweb INT NULL DEFAULT 0,
  notebajes TINYINT NULL DEFAULT 0,
  observacion TEXT NULL DEFAULT '',
  pagototal DECIMAL(12,2) NULL DEFAULT 0,
  pasoporel TINYINT NULL DEFAULT 0,
  pedido_mas_tarde TINYINT NULL DEFAULT 0,
  recibido TINYINT NULL DEFAULT 0,
  saldopuntos DECIMAL(12,2) NULL DEFAULT 0,
  status TINYINT NOT NULL DEFAULT 1,
  tabla VARCHAR(100) NULL DEFAULT '',
  todopagado TINYINT NULL DEFAULT 0,
  PRIMARY KEY (id_venta),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS ventatmpdetalle (
  id_ventadetalle INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  costo DECIMAL(12,2) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_articulopromo INT NULL DEFAULT NULL,
  id_promocion INT NULL DEFAULT NULL,
  id_remoto INT NULL DEFAULT NULL,
  id_venta INT NULL DEFAULT NULL,
  id_ventasucursal INT NULL DEFAULT NULL,
  observacion TEXT NULL DEFAULT NULL,
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (id_ventadetalle),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS ventatmpdetallepago (
  actualizacion DATETIME NULL DEFAULT NULL,
  codigoout VARCHAR(100) NULL DEFAULT '',
  comisiontarjeta DECIMAL(12,2) NULL DEFAULT 0,
  detalle TEXT NULL DEFAULT '',
  fechaalta DATETIME NULL DEFAULT NULL,
  id_sucursal INT NULL DEFAULT NULL,
  id_sucursalactualiza INT NULL DEFAULT NULL,
  id_tipopagoventa INT NULL DEFAULT NULL,
  id_ventatmp INT NULL DEFAULT NULL,
  id_ventatmpsucursal INT NULL DEFAULT NULL,
  importe DECIMAL(12,2) NULL DEFAULT 0,
  importereal DECIMAL(12,2) NULL DEFAULT 0,
  log_app TEXT NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  id_ventatmpdetallepago INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_ventatmpdetallepago)
);

CREATE TABLE IF NOT EXISTS ventatmpdetallesub (
  idventasubdetalle INT NOT NULL AUTO_INCREMENT,
  id_sucursal INT NULL DEFAULT NULL,
  cambio INT NULL DEFAULT 0,
  cantidad DECIMAL(14,4) NULL DEFAULT 0,
  costo DECIMAL(12,2) NULL DEFAULT 0,
  fechaalta DATETIME NULL DEFAULT NULL,
  id_articulo INT NULL DEFAULT NULL,
  id_ventadetalle INT NULL DEFAULT NULL,
  id_ventadetallesucursal INT NULL DEFAULT NULL,
  observacion TEXT NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  PRIMARY KEY (idventasubdetalle),
  KEY (id_sucursal)
);

CREATE TABLE IF NOT EXISTS videotutoriales (
  nombre VARCHAR(100) NULL DEFAULT '',
  ruta VARCHAR(255) NULL DEFAULT '',
  status TINYINT NOT NULL DEFAULT 1,
  id_videotutoriales INT NOT NULL AUTO_INCREMENT,
  PRIMARY KEY (id_videotutoriales)
);

-- Central (plant) database that ClassConexion.checarPedidos reads on the server flagged servidor=1.
CREATE DATABASE IF NOT EXISTS lannenexadministrativo DEFAULT CHARACTER SET utf8;
CREATE TABLE IF NOT EXISTS lannenexadministrativo.pedidosucursal LIKE lannenex.pedidosucursal;
CREATE TABLE IF NOT EXISTS lannenexadministrativo.sucursal LIKE lannenex.sucursal;
