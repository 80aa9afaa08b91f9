-- Rows a new install needs to log in on branch 1 and reach every menu (loaded by db/setup.sh;
-- safe to load again: INSERT IGNORE on keyed rows). Log in as admin / admin (administrator),
-- cajero / cajero (cashier), repartidor / repartidor (driver) or supervisor / supervisor. No row
-- holds a fixed date that could expire.

-- Branch 1 is this installation and the central server (its IP is the address typed on the login
-- form: 127.0.0.1); 16 is the plant warehouse that supplies orders.
INSERT IGNORE INTO estado (id_estado, estado) VALUES (1, 'ESTADO');
INSERT IGNORE INTO ciudad (id_ciudad, ciudad, id_estado, status) VALUES (1, 'CIUDAD', 1, 1);
INSERT IGNORE INTO cp (id_cp, id_sucursal, cp, id_ciudad, id_sucursalalta, status, fechaalta) VALUES (1, 1, '00000', 1, 1, 1, NOW());
INSERT IGNORE INTO color (id_color, nombre, fondo, fuente) VALUES (1, 'BLANCO', -1, -16777216);
-- costoenvio: the price of the delivery line (article 1311) of a phone sale to the colony
-- (FormVentaTelefonoNew reads it into lblPrecioColonia when the customer is found).
INSERT IGNORE INTO colonia (id_colonia, id_sucursal, nombre, id_cp, id_cpsucursal, id_color, costoenvio, status, fechaalta)
  VALUES (1, 1, 'CENTRO', 1, 1, 1, 30, 1, NOW());
INSERT IGNORE INTO sucursal (id_sucursal, nombre, clave, ip, servidor, activa, venta, status, horasalida, usapantalla,
  invperpetuo, puntero, punterontb, calle, numero, numeroint, telefono, id_colonia, id_coloniasucursal) VALUES
  (1, 'MATRIZ', 'MTZ', '127.0.0.1', 1, 1, 1, 1, '23:00:00', 1, 0, 0, 0, 'AV. PRINCIPAL', '1', NULL, '0000000000', 1, 1),
  (16, 'ALMACEN PLANTA', 'ALM', '', 0, 0, 0, 1, '23:00:00', 1, 0, 0, 0, 'AV. PRINCIPAL', '2', NULL, '0000000000', 1, 1);
INSERT IGNORE INTO lannenexadministrativo.sucursal SELECT * FROM sucursal;
-- A second selling branch: the source of a manual transfer in (FormTraspasoEntradaManual lists
-- the other branches with venta = 1).
INSERT IGNORE INTO sucursal (id_sucursal, nombre, clave, ip, servidor, activa, venta, status, horasalida, usapantalla,
  invperpetuo, puntero, punterontb, calle, numero, numeroint, telefono, id_colonia, id_coloniasucursal) VALUES
  (2, 'SUCURSAL NORTE', 'NTE', '', 0, 0, 1, 1, '23:00:00', 1, 0, 0, 0, 'AV. NORTE', '3', NULL, '0000000000', 1, 1);
INSERT IGNORE INTO lannenexadministrativo.sucursal SELECT * FROM sucursal WHERE id_sucursal = 2;

-- Users: type 1 is the only administrative type; type 2 is the operative type (cashier and
-- driver) that FormAltaUsuarios offers. caja is the user's cash limit: FormLogin keeps it as
-- Monto_Caja (a counter sale opens the withdrawal window once the shift's cash passes it,
-- ClassVenta.AlertaRetiro), and FormTiempos / FormTiempoRegreso read the driver's at each
-- dispatch and return (AlertaRetiroRepartidor) and offer it as the amount to withdraw.
INSERT IGNORE INTO tipousuario (id_tipousuario, tipo, administrativo, cajero, coordinadorsucursal,
  coordinadorsucursalsuplente, repartidor, stimer, supervisor, status) VALUES
  (1, 'ADMINISTRADOR', 1, 1, 1, 0, 0, 0, 1, 1),
  (2, 'OPERATIVO', 0, 1, 0, 0, 1, 1, 0, 1);
INSERT IGNORE INTO perfil (id_perfil, perfil, detalles, status, id_tipousuario, fechaalta) VALUES
  (1, 'ADMINISTRADOR', '', 1, 1, NOW()),
  (2, 'OPERATIVO', '', 1, 2, NOW()),
  (25, 'VALORES', '', 1, 2, NOW());
INSERT IGNORE INTO usuario (id_usuario, id_sucursal, usuario, password, nombre, apellido, caja, id_perfil,
  id_tipousuario, id_mensajeria, telefonousuario, status, fechaalta) VALUES
  (1, 1, 'admin', MD5('admin'), 'ADMINISTRADOR', 'SUCURSAL', 2000, 1, 1, 0, '', 1, NOW()),
  (2, 1, 'cajero', MD5('cajero'), 'CAJERO', 'SUCURSAL', 2000, 2, 2, 0, '', 1, NOW()),
  (3, 1, 'repartidor', MD5('repartidor'), 'REPARTIDOR', 'SUCURSAL', 2000, 2, 2, 0, '', 1, NOW()),
  (4, 1, 'valores', MD5('valores'), 'VALORES', 'TRASLADO', 0, 25, 2, 0, '', 1, NOW());
INSERT IGNORE INTO usuariosucursal (id_registro, id_usuario, id_usuariosucursalalta, id_sucursal, id_sucursalalta, status, fechaalta) VALUES
  (1, 1, 1, 1, 1, 1, NOW()), (2, 2, 1, 1, 1, 1, NOW()), (3, 3, 1, 1, 1, 1, NOW()), (4, 4, 1, 1, 1, 1, NOW());
INSERT IGNORE INTO empleados (id_empleado, id_sucursal, nombre, apellido, id_usuario, id_usuariosucursal, id_sucursalactiva, diadescanso, id_horario, status) VALUES
  (2, 1, 'CAJERO', 'SUCURSAL', 2, 1, 1, 0, 1, 1),
  (3, 1, 'REPARTIDOR', 'SUCURSAL', 3, 1, 1, 0, 1, 1);
-- The staff's working hours (FormChecadorSucursal): entry (tipo 1) and exit (tipo 2) for each
-- day d1 (Sunday) to d7, with 10 minutes' tolerance; and the branch's hours and drivers.
INSERT IGNORE INTO horarios (id_horario, id_sucursal, horasxcubrir, min_tolerancia) VALUES (1, 1, 8, 10);
INSERT IGNORE INTO horario_detalle (id_horario_detalle, id_horario, id_horariosucursal, horario_tipo, d1, d2, d3, d4, d5, d6, d7, status) VALUES
  (1, 1, 1, 1, '08:00:00', '08:00:00', '08:00:00', '08:00:00', '08:00:00', '08:00:00', '08:00:00', 1),
  (2, 1, 1, 2, '16:00:00', '16:00:00', '16:00:00', '16:00:00', '16:00:00', '16:00:00', '16:00:00', 1);
INSERT IGNORE INTO sucursaldetalle (id_sucursaldetalle, id_sucursal, hora_entrada, hora_salida, hora_serviciodomicilio, num_repartidores, status)
  VALUES (1, 1, '2000-01-01 08:00:00', '2000-01-01 23:00:00', '2000-01-01 10:00:00', 2, 1);
INSERT IGNORE INTO mensajerias (id_mensajeria, mensajeria, status) VALUES (1, 'TELEGRAM', 1);

INSERT IGNORE INTO configuraciones (maximotarjeta, porcentajepuntos, horarecepcion)
  SELECT 5, 10, '09:00:00' FROM DUAL WHERE NOT EXISTS (SELECT 1 FROM configuraciones);

-- Settings (configuracionesauditoria): ids 15, 19, 20 and 23 are read by number; 'HOJA CORTE'
-- comes before the two longer keys that LIKE '%HOJA CORTE%' also matches. Hosts point at this
-- machine; pinpad, fingerprint reader, timed closing and chicken requests are off.
INSERT IGNORE INTO configuracionesauditoria (id_configuracionesauditoria, configuracion, valor) VALUES
(1, 'HOJA CORTE', '0'),
(2, 'HOJA CORTE VALIDAR TELEMARKETING', '0'),
(3, 'CONTADOR INTENTOS HOJA CORTE VIRTUAL', '2000-01-01,0'),
(15, 'CORREOS ORDEN SERVICIO', 'mantenimiento@localhost'),
(19, 'PEDIDO AUTOMATICO', '0'),
(20, 'KEY SERVICE', ''),
(23, 'VENTA TELEFONO ABIERTA', '0'),
(30, 'ACTIVAR TIMER ACTIVA SYNC', '0'),
(31, 'AFILIACION PINPAD', ''),
(32, 'ALERTA PEDIDO ACEITE', '0'),
(33, 'ALERTA VENTA SIN EXISTENCIA', '0'),
(34, 'AMBIENTE PINPAD', '0'),
(35, 'AREAS DE PLANTA PARA TRASPASO', '16'),
(36, 'ARTICULOS ALERTA ENVIADA VTA S/E SUCURSAL', ''),
(37, 'ARTICULOS ALERTA VTA S/E SUCURSAL', ''),
(38, 'ARTICULOS EXCLUIDOS', ''),
(39, 'ARTICULOS PARA TRASPASO SUCURSAL', '1,2,202'),
(40, 'ARTICULOS SABORES DE MEXICO', '0'),
(41, 'AUMENTO A PEDIDO AUTOMATICO', ''),
(42, 'CANTIDAD ACEITE', '0'),
(43, 'CANTIDAD PEDIDO REPARTIDOR', '5'),
(44, 'CONTADOR INTENTOS INVENTARIO FISICO', '2000-01-01,0,3'),
(45, 'CORREO AVISO ACEITE', 'aceite@localhost'),
(46, 'CORREO INCIDENCIAS', 'incidencias@localhost'),
(47, 'CORREO_INVENTARIO', 'inventario@localhost'),
(48, 'CORREO_PEDIDOAUTOMATICO', 'pedidos@localhost'),
(49, 'DIA SURTIDO QUIMICOS', '1'),
(50, 'diainventariosemanal', '4'),
(51, 'DIAS AVISO CAMBIO DE ACEITE', '1'),
(52, 'DIAS PEDIDO AUTOMATICO ACEITE', '1'),
(53, 'DIAS_PEDIDO', '4'),
(54, 'ENVIAR_CORREO_INVENTARIO', '1'),
(55, 'ENVIO CORREO PEDIDO ACEITE', '0'),
(56, 'ENVIO PEDIDO AUTOMATICO ACEITE', '2000-01-01'),
(57, 'FECHA ULTIMO PEDIDO MANUAL ALMACEN', '2000-01-01'),
(58, 'FECHA ULTIMO PEDIDO MANUAL COMISARIATO', '2000-01-01'),
(59, 'FECHA ULTIMO PEDIDO MANUAL CONGELADOS', '2000-01-01'),
(60, 'FOLIOS SALIDAS REPARTO DESACTIVADAS', ''),
(61, 'HABILITA CONSUMO', '1'),
(62, 'HORARIO CAPTURA INVENTARIO FISICO SUCURSAL', '00:00:00'),
(63, 'HORARIO CIERRE AUTOMATICO DEL SISTEMA', '0,00:00'),
(64, 'HORARIO LIMITE CONSUMOS', '23:59:59'),
(65, 'HORARIO MSJ TELEGRAM CORTE', '0'),
(66, 'HORARIO PEDIDO EXTRA', '00:00-23:59'),
(67, 'HORARIO REGISTRO COMPRAS EXTERNAS', '23:59:59'),
(68, 'HORARIO REVISION COMPRAS PENDIENTES', '23:59:59'),
(69, 'HORARIO REVISION PLANTILLA', '23:59:59'),
(70, 'HORARIO REVISION SURTIR ACEITE', '23:59:59'),
(71, 'HORARIOS VENTA', '10:00:00 AM,12:00:00 PM,02:00:00 PM,04:00:00 PM,06:00:00 PM'), -- FormPedidosEspeciales, as its TIME_FORMAT reads an order's hour back
(72, 'INTERVALO TIEMPO SOLICITA POLLO', '00:00:00/23:59:59'),
(73, 'INVENTARIO_CORTE', '1'),
(74, 'INVENTARIOMENSUAL', '0'),
(75, 'IP o HOST CORREO ELECTRONICO', '127.0.0.1'),
(76, 'IP PC INICIO CAJA', '0,1'),
(77, 'IP PC INVENTARIO FISICO', '0,1'),
(78, 'IP PINPAD', '127.0.0.1'),
(79, 'IP SINCRONIZADOR SUCURSAL', ''),
(80, 'LECTOR_HUELLA', '0'),
(81, 'MANUAL_SUCURSAL', ''),
(82, 'MOSTRAR CANTIDAD ROLLOS DISPONIBLES PUNTO VENTA', '0'),
(83, 'MSJ TELEGRAM CAMBIO DE ACEITE ENVIADO', '1'),
(84, 'MSJ TELEGRAM COMPRA PENDEINTE ENVIADO', '1'),
(85, 'MSJ TELEGRAM PLANTILLA ENVIADO', '1'),
(86, 'NUMERO DE RETIRO', '0'),
(87, 'NUMERO DE RETIRO NO TE BAJES', '0'),
(88, 'NUMERO DE RETIRO TELEFONO', '0'),
(89, 'OPERATIVO COMO REPARTIDOR', '0'),
(90, 'OPERATIVOS PARA EVENTO', '1'),
(91, 'PASSWORD PINPAD', ''),
(92, 'PEDIDO AUTOMATICO ACEITE', '0'),
(93, 'PEDIDO AUTOMATICO TIPO SURTIDO', '0'),
(94, 'PEDIDO_ESPECIAL_ANTICIPO_MINIMO', '0'),
(95, 'POLLO BOX Y JUGUETES SUCURSAL', '0'),
(96, 'PORCENTAJE DE COMISION PAGO EVENTO', '10'),
(97, 'PRECIO PAGO PAQUETE MAYOR DE 20', '10'),
(98, 'PRECIO PAGO PAQUETE MENOS DE 20', '15'),
(99, 'PUERTO PINPAD', '0'),
(100, 'RECORDATORIO CHECADOR USUARIOS', ''),
(101, 'REGALO PEDIDO APP', ''),
(102, 'RUTA IMAGEN QR EN TICKET', 'C:\\ipserver\\qr.png'),
(103, 'RUTAMAPAS', ''),
(104, 'SOLICITA POLLO', '0/1'),
(105, 'SUCURSALES PARA TRASPASO', '1'),
(106, 'TELEFONO CLIENTE EVENTO', '0000000000'),
(107, 'TERMINAL ID PINPAD', ''),
(108, 'TIEMPO REGRESO REPARTIDOR', '5'),
(109, 'TIEMPO SOLICITA POLLO', '1800000'),
(110, 'TIPO EXISTENCIA', '1'),
(111, 'TRASPASOS A PLANTA', '1'),
(112, 'TRASPASOS A SUCURSAL', '1'),
(113, 'ULTIMO_RETIRO', 'ESTOY DE ACUERDO'),
(114, 'URL PARA QR EN TICKET', 'http://127.0.0.1/'),
(115, 'USA PINPAD', '0'),
(116, 'USUARIO PINPAD', ''),
(117, 'VENTAS NO TE BAJES', '0'),
(118, 'SUCURSALES APLICA PLATAFORMA PLATAFORMA EXTERNA', '1'),
(119, 'PRODUCTOS PLATAFORMA PLATAFORMA EXTERNA', '1,2,202'),
(120, 'SUCURSALES APLICA PLATAFORMA DOMICILIO', '1');
INSERT IGNORE INTO variablessistemaglobales (id_variablessistemaglobales, configuracion, valor, status) VALUES (1, 'ROLLOS PARA VENTA', 100, 1);

-- Catalogues whose ids and flags the code names (db-inventory.md, appendix B).
INSERT IGNORE INTO tipoventa (id_tipoventa, tipo, mostrador, domicilio, consumo, cortesia, status) VALUES
  (1, 'MOSTRADOR', 1, 0, 0, 0, 1), (2, 'DOMICILIO', 0, 1, 0, 0, 1), (3, 'CONSUMO', 0, 0, 1, 0, 1),
  (6, 'CORTESIA', 0, 0, 0, 1, 1), (8, 'NO TE BAJES', 0, 0, 0, 0, 1), (9, 'ANTICIPO PEDIDO ESPECIAL', 0, 0, 0, 0, 1);
INSERT IGNORE INTO tipopagoventa (id_tipopagoventa, tipo) VALUES (1, 'EFECTIVO'), (2, 'TARJETA'), (3, 'TRANSFERENCIA');
INSERT IGNORE INTO tipopagocompra (id_tipopagocompra, contado) VALUES (1, 1), (2, 0);
INSERT IGNORE INTO tipomovimientocaja (id_tipomovimientocaja, descripcion) VALUES
  (1, 'RETIRO'), (5, 'GASTO'), (6, 'FONDO DE CAJA'), (7, 'RETIRO DE PUNTERO');
INSERT IGNORE INTO tipomovimientoinventario (id_tipomovimientoinventario, tipo, tipooperacion, venta, compra,
  comprainterna, merma, produccion, inventarioinicial, traspaso, ajuste, status) VALUES
  (1, 'TRASPASO DE SALIDA', 2, 0, 0, 0, 0, 0, 0, 1, 0, 1),
  (2, 'TRASPASO DE ENTRADA', 1, 0, 0, 0, 0, 0, 0, 1, 0, 1),
  (8, 'INVENTARIO INICIAL', 0, 0, 0, 0, 0, 0, 1, 0, 0, 1),
  (10, 'MERMA', 2, 0, 0, 0, 1, 0, 0, 0, 0, 1),
  (11, 'CONVERSION', 0, 0, 0, 0, 0, 0, 0, 0, 0, 1),
  (12, 'PRODUCCION', 0, 0, 0, 0, 0, 1, 0, 0, 0, 1),
  (14, 'AJUSTE AUMENTA', 1, 0, 0, 0, 0, 0, 0, 0, 1, 1),
  (15, 'VENTA', 2, 1, 0, 0, 0, 0, 0, 0, 0, 1),
  (16, 'COMPRA', 1, 0, 1, 0, 0, 0, 0, 0, 0, 1),
  (17, 'AJUSTE DISMINUYE', 2, 0, 0, 0, 0, 0, 0, 0, 1, 1),
  (18, 'COMPRA INTERNA', 1, 0, 0, 1, 0, 0, 0, 0, 0, 1),
  (19, 'VENTA TELEFONO', 2, 0, 0, 0, 0, 0, 0, 0, 0, 1);
INSERT IGNORE INTO plataforma (id_plataforma, nombre, status) VALUES
  (0, 'MOSTRADOR', 1), (1, 'DOMICILIO', 1), (2, 'PAGINA WEB', 1), (3, 'PLATAFORMA EXTERNA', 1);
INSERT IGNORE INTO tipoinventario (id_tipoinventario, tipo, dias, status) VALUES (1, 'DIARIO', 1, 1), (2, 'SEMANAL', 0, 1);
INSERT IGNORE INTO tipoarticulo (id_tipoarticulo, tipo, costo, status) VALUES (1, 'PRODUCTO', 0, 1), (2, 'INSUMO', 1, 1);
INSERT IGNORE INTO tiposalida (id_tiposalida, tipo) VALUES (1, 'NORMAL');
INSERT IGNORE INTO tipomedidaarticulo (id_tipomedidaarticulo, tipo, status) VALUES (1, 'PIEZA', 1);
INSERT IGNORE INTO tipodescuento (id_tipodescuento, dinero) VALUES (1, 1), (2, 0);
INSERT IGNORE INTO iva (id_iva, iva) VALUES (1, 16);
INSERT IGNORE INTO unidad (id_unidad, unidad) VALUES (1, 'PIEZA'), (2, 'KILO'), (3, 'LITRO');
INSERT IGNORE INTO denominaciones (id_denominacion, denominacion, status) VALUES
  (1, 1000, 1), (2, 500, 1), (3, 200, 1), (4, 100, 1), (5, 50, 1), (6, 20, 1), (7, 10, 1), (8, 5, 1), (9, 2, 1), (10, 1, 1), (11, 0.5, 1);
INSERT IGNORE INTO mensajeticket (id_mensajeticket, mensaje, status) VALUES (1, 'GRACIAS POR SU COMPRA', 1);
INSERT IGNORE INTO mensajeticketsucursal (id_mensajeticket, id_sucursal, status) VALUES (1, 1, 1);
-- The branch takes cards (FormSeleccionTipoPago enables Tarjeta only with this row).
INSERT IGNORE INTO sucursaltarjeta (id_sucursaltarjeta, id_sucursal, status, tarjeta) VALUES (1, 1, 1, 1);
INSERT IGNORE INTO gruposbottelegram (id_gruposbottelegram, nombre, token, status) VALUES (1, 'BOT SUCURSAL', 'TOKEN', 1);
INSERT IGNORE INTO grupostelegram (id_grupotelegram, nombre, id_grupo, id_gruposbottelegram, status) VALUES
  (3, 'OPERATIVO', '-3', 1, 1), (4, 'MANTENIMIENTO', '-4', 1, 1), (5, 'DIRECCION', '-5', 1, 1), (6, 'GERENCIA', '-6', 1, 1),
  (7, 'SISTEMAS', '-7', 1, 1), (8, 'CALL CENTER', '-8', 1, 1), (9, 'RECURSOS HUMANOS', '-9', 1, 1), (10, 'MERCADOTECNIA', '-10', 1, 1);

-- Products: families and articles for the sale buttons (FormVentaNew: familia.status=1,
-- consumo=0; articulo.status=1, venta=1, precioventa > 0; articuloporsucursal of the branch),
-- family 3 is the staff-meal family (consumo=1). Article 1 is produced from article 6; 987 is
-- the fryer oil and 202 the soft drink that the code names.
INSERT IGNORE INTO area (id_area, id_sucursalproveedor) VALUES (1, 16);
INSERT IGNORE INTO linea (id_linea, linea, id_area) VALUES (1, 'PRODUCTO TERMINADO', 1);
INSERT IGNORE INTO familia (id_familia, familia, id_linea, orden, consumo, extra, bebida, status) VALUES
  (1, 'POLLOS', 1, 1, 0, 0, 0, 1), (2, 'BEBIDAS', 1, 2, 0, 0, 1, 1), (3, 'CONSUMO PERSONAL', 1, 3, 1, 0, 0, 1);
INSERT IGNORE INTO articulo (id_articulo, clave, nombre, precioventa, puntos, id_familia, id_linea, id_unidad,
  id_tipoarticulo, id_tipoinventario, id_tipomedidaarticulo, identificador, venta, cobro, compuesto, produccion,
  produccionsucursal, consumo, orden, status, fechaalta) VALUES
  (1, 'P001', 'POLLO ENTERO', 150.00, 0, 1, 1, 1, 1, 1, 1, '', 1, 1, 1, 1, 1, 0, 1, 1, NOW()),
  (2, 'P002', 'MEDIO POLLO', 80.00, 0, 1, 1, 1, 1, 1, 1, '', 1, 1, 0, 0, 0, 0, 2, 1, NOW()),
  (4, 'P004', 'TORTILLAS', 20.00, 0, 1, 1, 2, 1, 1, 1, '', 1, 1, 0, 0, 0, 0, 3, 1, NOW()),
  (202, 'B202', 'REFRESCO 600 ML', 25.00, 0, 2, 1, 1, 1, 1, 1, '', 1, 1, 0, 0, 0, 0, 1, 1, NOW()),
  (5, 'C005', 'COMIDA DE PERSONAL', 50.00, 0, 3, 1, 1, 1, 1, 1, '', 1, 1, 0, 0, 0, 0, 1, 1, NOW()),
  (6, 'I006', 'POLLO CRUDO', 0.00, 0, NULL, 1, 1, 2, 1, 1, 'INSUMO', 0, 1, 0, 0, 0, 0, 1, 1, NOW()),
  (987, 'I987', 'ACEITE', 0.00, 0, NULL, 1, 3, 2, 2, 1, 'CONSUMIBLE', 0, 0, 0, 0, 0, 0, 2, 1, NOW());
INSERT IGNORE INTO articulodetalle (id_articulo, id_familia, id_tipoarticulo, id_tipoinventario, preciocompra, status) VALUES
  (1, 1, 1, 1, 70, 1), (2, 1, 1, 1, 35, 1), (4, 1, 1, 1, 10, 1), (202, 2, 1, 1, 12, 1), (5, 3, 1, 1, 20, 1),
  (6, NULL, 2, 1, 60, 1), (987, NULL, 2, 2, 500, 1);
INSERT IGNORE INTO compuestodetalle (id_compuestodetalle, id_articulocompuesto, id_articulo, cantidad, status, fechaalta) VALUES
  (1, 1, 6, 1, 1, NOW());
INSERT IGNORE INTO plataforma_articulo_precio (id_plataforma, id_articulo, precio, porcentaje, status) VALUES
  (3, 1, 170, 0, 1), (3, 2, 95, 0, 1), (3, 202, 30, 0, 1);
INSERT IGNORE INTO articuloporsucursal (id_articulo, id_sucursal, status) VALUES
  (1, 1, 1), (2, 1, 1), (4, 1, 1), (202, 1, 1), (5, 1, 1);
INSERT IGNORE INTO articulopreciosucursal (id_articulo, id_sucursal, preciocompra, precioventa, status) VALUES
  (1, 1, 70, 150, 1), (2, 1, 35, 80, 1), (4, 1, 10, 20, 1), (202, 1, 12, 25, 1), (5, 1, 20, 50, 1), (6, 1, 60, 0, 1), (987, 1, 500, 0, 1);
INSERT IGNORE INTO inventario (id_inventario, id_articulo, id_sucursal, existencia, minimo, maximo, reorden,
  id_tiposalida, recordar, aviso, status, fechaalta) VALUES
  (1, 1, 1, 50, 5, 100, 20, 1, 0, 0, 1, NOW()), (2, 2, 1, 50, 5, 100, 20, 1, 0, 0, 1, NOW()),
  (3, 4, 1, 50, 5, 100, 20, 1, 0, 0, 1, NOW()), (4, 202, 1, 100, 10, 200, 50, 1, 0, 0, 1, NOW()),
  (5, 5, 1, 100, 0, 100, 0, 1, 0, 0, 1, NOW()), (6, 6, 1, 100, 10, 200, 50, 1, 0, 0, 1, NOW()),
  (7, 987, 1, 10, 1, 20, 5, 1, 0, 0, 1, NOW());

-- The supervisor and the phone sale's delivery line.
-- Profile 15 is the supervisor's: only it opens "Pedido Previo y Extras Supervisor"
-- (FormPrincipal, FormExtrasSupervisor); log in as supervisor / supervisor.
INSERT IGNORE INTO perfil (id_perfil, perfil, detalles, status, id_tipousuario, fechaalta) VALUES
  (15, 'SUPERVISOR', '', 1, 1, NOW());
INSERT IGNORE INTO usuario (id_usuario, id_sucursal, usuario, password, nombre, apellido, caja, id_perfil,
  id_tipousuario, id_mensajeria, telefonousuario, status, fechaalta) VALUES
  (5, 1, 'supervisor', MD5('supervisor'), 'SUPERVISOR', 'SUCURSAL', 2000, 15, 1, 0, '', 1, NOW());
INSERT IGNORE INTO usuariosucursal (id_registro, id_usuario, id_usuariosucursalalta, id_sucursal, id_sucursalalta, status, fechaalta) VALUES
  (5, 5, 1, 1, 1, 1, NOW());
-- Article 1311 is the delivery service: a delivery order of FormVentaTelefonoNew is saved only
-- with its line (fnValidarSAD), priced at the colony's costoenvio; FormVentaNew drops it from
-- orders picked up or paid in full. Its family and branch row give it its button.
INSERT IGNORE INTO familia (id_familia, familia, id_linea, orden, consumo, extra, bebida, status) VALUES
  (4, 'SERVICIO A DOMICILIO', 1, 4, 0, 0, 0, 1);
INSERT IGNORE INTO articulo (id_articulo, clave, nombre, precioventa, puntos, id_familia, id_linea, id_unidad,
  id_tipoarticulo, id_tipoinventario, id_tipomedidaarticulo, identificador, venta, cobro, compuesto, produccion,
  produccionsucursal, consumo, orden, status, fechaalta) VALUES
  (1311, 'S1311', 'SERVICIO A DOMICILIO', 30.00, 0, 4, 1, 1, 1, 1, 1, '', 1, 1, 0, 0, 0, 0, 1, 1, NOW());
INSERT IGNORE INTO articuloporsucursal (id_articulo, id_sucursal, status) VALUES (1311, 1, 1);
-- The articles of the final day cut's inventory e-mail (ClassInventario.ReporteArticulosInventario
-- lists only those with reporte = 1): every inventory article of branch 1.
INSERT IGNORE INTO articuloinventariosucursal (id_articulo, id_sucursalinventario, reporte, status) VALUES
  (1, 1, 1, 1), (2, 1, 1, 1), (4, 1, 1, 1), (202, 1, 1, 1), (5, 1, 1, 1), (6, 1, 1, 1), (987, 1, 1, 1);

-- A supplier for purchases, a fryer, one customer.
INSERT IGNORE INTO proveedor (id_proveedor, nombre, folio, factura, homoclave, insumo, proveedorsucursal, status) VALUES
  (1, 'PROVEEDOR DE REFRESCOS', '', 0, '', 0, 1, 1);
INSERT IGNORE INTO articuloproveedor (id_proveedor, id_articulo, status) VALUES (1, 202, 1);
INSERT IGNORE INTO articuloproveedorprecio (id_proveedor, id_articulo, precio, status) VALUES (1, 202, 12, 1);
-- The reason asked before a transfer out (FormMotivoSucesos lists the types keyed by the form's name).
INSERT IGNORE INTO criterios_aceptacion (id_criterioaceptacion, tipo_informe) VALUES (1, 'DIARIO');
INSERT IGNORE INTO tipo_suceso (id_tiposuceso, clave, descripcion, id_criterioaceptacion, sistema) VALUES
  (1, 'FormVentasInternas', 'TRASPASO DE SALIDA', 1, 'SISTEMA PUNTO DE VENTA');
INSERT IGNORE INTO sucesos_motivos (id_motivo, id_tiposuceso, motivo) VALUES (1, 1, 'ENVIO DE MERCANCIA');
-- The events the shift cut and the final day cut record (FormCorteParcial, FormCortedeCaja read them by the form's name).
INSERT IGNORE INTO tipo_suceso (id_tiposuceso, clave, descripcion, id_criterioaceptacion, sistema) VALUES
  (2, 'FormCorteParcial', 'CORTE DE CAJA PARCIAL', 1, 'SISTEMA PUNTO DE VENTA'),
  (3, 'FormCortedeCaja', 'DIFERENCIA DE DINERO EN CORTE DE CAJA', 1, 'SISTEMA PUNTO DE VENTA'),
  (4, 'FormCortedeCaja', 'DIFERENCIA DE INVENTARIO EN CORTE DE CAJA', 1, 'SISTEMA PUNTO DE VENTA');
INSERT IGNORE INTO sucesos_motivos (id_motivo, id_tiposuceso, motivo) VALUES (2, 2, 'CORTE DE CAJA PARCIAL'),
  (3, 3, 'DIFERENCIA DE DINERO'), (4, 4, 'DIFERENCIA DE INVENTARIO');
-- Types and reasons of the events that FormMotivoSucesos asks for by the caller's name
-- (FormCancelarFolioVenta, FormTraspasoEntradaManual) and that ClassVenta reads by the fixed key
-- 'ClassVentaVTAS/E' when articles are sold without stock.
INSERT IGNORE INTO tipo_suceso (id_tiposuceso, clave, descripcion, id_criterioaceptacion, sistema) VALUES
  (5, 'FormCancelarFolioVenta', 'CANCELACION DE FOLIO DE VENTA', 1, 'SISTEMA PUNTO DE VENTA'),
  (6, 'FormTraspasoEntradaManual', 'TRASPASO DE ENTRADA MANUAL', 1, 'SISTEMA PUNTO DE VENTA'),
  (7, 'ClassVentaVTAS/E', 'VENTA SIN EXISTENCIA', 1, 'SISTEMA PUNTO DE VENTA');
INSERT IGNORE INTO sucesos_motivos (id_motivo, id_tiposuceso, motivo) VALUES (5, 5, 'ERROR AL CAPTURAR LA VENTA'),
  (6, 6, 'RECEPCION DE MERCANCIA'), (7, 7, 'VENTA SIN EXISTENCIA');
-- The fryer's order dates are read by FormConsultarFreidora (Configurar Freidora) and the oil alerts.
INSERT IGNORE INTO freidoras (id_freidora, id_sucursal, numero, tamano, diasparapedido, numero_latas_pedir, status,
  fechaultimopedido, fechaproximopedido) VALUES (1, 1, 1, 'GRANDE', 7, 1, 1, CURDATE(), CURDATE() + INTERVAL 7 DAY);
-- Production level of the produced article of branch 1 (FormNivelesProduccion searches only these).
INSERT IGNORE INTO nivelesproduccion (id_nivelesproduccion, id_articulo, id_sucursal, cantidad, status) VALUES (1, 1, 1, 0, 1);
-- The branch's supply days for the automatic order (NumPedidos of FormMovimientoInventarioSalida
-- and FormPedidoAutomatico, after the physical inventory): 1 = an order is supplied that day.
INSERT IGNORE INTO surtido_pedidoautomatico (id_sucursal, domingo, lunes, martes, miercoles, jueves, viernes, sabado) VALUES
  (1, 1, '1', '1', '1', '1', '1', '1');

-- Every window of the main menu (menu items are named 't' + FORMNAME) under one non-administrative
-- catalogue; profiles 1 (administrator) and 2 (operative) may open all of them.
INSERT IGNORE INTO catalogos (id_catalogos, administrativo, status) VALUES (1, 0, 1);
INSERT IGNORE INTO ventana (id_ventana, formname, id_catalogo, principal, status) VALUES
(1,'FormAcercade',1,0,1),
(2,'FormAcidezFreidora',1,0,1),
(3,'FormActualizacion',1,0,1),
(4,'FormActualizacionUsuario',1,0,1),
(5,'FormAltaClienteFactura',1,0,1),
(6,'FormAltaClientes',1,0,1),
(7,'FormAltaColonias',1,0,1),
(8,'FormAltaInventario',1,0,1),
(9,'FormAltaUsuarios',1,0,1),
(10,'FormArmadoPedido',1,0,1),
(11,'FormArmadoPedidoMostrador',1,0,1),
(12,'FormCajaArqueo',1,0,1),
(13,'FormCajaCierre',1,0,1),
(14,'FormCajaInicio',1,0,1),
(15,'FormCajaRetiro',1,0,1),
(16,'FormCancelarTicket',1,0,1),
(17,'FormCargarComprasManual',1,0,1),
(18,'FormCompraProveedor',1,0,1),
(19,'FormConfiguracionesSucursal',1,0,1),
(20,'FormConfirmarCompra',1,0,1),
(21,'FormConsultaInventario',1,0,1),
(22,'FormConsultaPedidos',1,0,1),
(23,'FormConsultaSaldosRepartidor',1,0,1),
(24,'FormConsultaTiempos',1,0,1),
(25,'FormCorteParcial',1,0,1),
(26,'FormCortedeCaja',1,0,1),
(27,'FormDatosVentasPend',1,0,1),
(28,'FormDescansoCambio',1,0,1),
(29,'FormDeterminacionCostoporSucursal',1,0,1),
(30,'FormExtras',1,0,1),
(31,'FormFaltantesSucursal',1,0,1),
(32,'FormFormatoCancelarFolioVenta',1,0,1),
(33,'FormGastos',1,0,1),
(34,'FormGuiaUsuario',1,0,1),
(35,'FormHojaCorte',1,0,1),
(36,'FormIncidenciasSucursal',1,0,1),
(37,'FormInventarioActual',1,0,1),
(38,'FormInventarioAuditoria',1,0,1),
(39,'FormInventarioFisicoHistorico',1,0,1),
(40,'FormLecturas',1,0,1),
(41,'FormManualTecnico',1,0,1),
(42,'FormMermaSucursal',1,0,1),
(43,'FormMiUsuario',1,0,1),
(44,'FormModificarFormaPago',1,0,1),
(45,'FormMovimientoArticulosSucursal',1,0,1),
(46,'FormMovimientoInventarioEntrada',1,0,1),
(47,'FormMovimientoInventarioSalida',1,0,1),
(48,'FormPagoxEvento',1,0,1),
(49,'FormPedidoAutomatico',1,0,1),
(50,'FormPedidoConfiguracion',1,0,1),
(51,'FormPedidos',1,0,1),
(52,'FormPedidosAutomatico',1,0,1),
(53,'FormPedidosEspeciales',1,0,1),
(54,'FormPlaneacionPedidoDias',1,0,1),
(55,'FormPrestamosCajaSucursal',1,0,1),
(56,'FormProduccion',1,0,1),
(57,'FormProyeccionVentas',1,0,1),
(58,'FormProyeccionesVentaSucursal',1,0,1),
(59,'FormRepartidoresSucursal',1,0,1),
(60,'FormReporteCompensacionesSucursal',1,0,1),
(61,'FormReporteComprasArticulos',1,0,1),
(62,'FormReporteMovInventario',1,0,1),
(63,'FormReporteMovimientoArticulosSucursal',1,0,1),
(64,'FormReportePaquetesOperativos',1,0,1),
(65,'FormReporteTiempo',1,0,1),
(66,'FormReporteTraspasos',1,0,1),
(67,'FormReporteValorInventarioSucursal',1,0,1),
(68,'FormReporteVentaPaquetes',1,0,1),
(69,'FormRespaldoInformacion',1,0,1),
(70,'FormResporteCortesiasSucursal',1,0,1),
(71,'FormRetiros',1,0,1),
(72,'FormTarjetaEmpleados',1,0,1),
(73,'FormTiempos',1,0,1),
(74,'FormTotalRetiros',1,0,1),
(75,'FormTraspasoEntradaConfirmar',1,0,1),
(76,'FormTraspasoEntradaManual',1,0,1),
(77,'FormUltimoRetiro',1,0,1),
(78,'FormVentaNew',1,0,1),
(79,'FormVentaTelefonoNew',1,0,1),
(80,'FormVentasCortesias',1,0,1),
(81,'FormVentasInternas',1,0,1),
(82,'FormVideos',1,0,1),
(83,'RespaldoBD',1,0,1);
-- Buttons that only a permission enables (FormAltaUsuarios: fingerprint enrolment).
INSERT IGNORE INTO ventanadetalles (id_ventanadetalles, id_ventana, nombreobjeto) VALUES (1, 9, 'TSHuella');
INSERT IGNORE INTO perfildetalle (id_perfildetalle, id_perfil, id_ventana, id_ventanadetalle, status, entrar, insertar, guardar, eliminar, excel) VALUES
(1,1,1,NULL,1,1,1,1,1,1),
(2,1,2,NULL,1,1,1,1,1,1),
(3,1,3,NULL,1,1,1,1,1,1),
(4,1,4,NULL,1,1,1,1,1,1),
(5,1,5,NULL,1,1,1,1,1,1),
(6,1,6,NULL,1,1,1,1,1,1),
(7,1,7,NULL,1,1,1,1,1,1),
(8,1,8,NULL,1,1,1,1,1,1),
(9,1,9,NULL,1,1,1,1,1,1),
(10,1,10,NULL,1,1,1,1,1,1),
(11,1,11,NULL,1,1,1,1,1,1),
(12,1,12,NULL,1,1,1,1,1,1),
(13,1,13,NULL,1,1,1,1,1,1),
(14,1,14,NULL,1,1,1,1,1,1),
(15,1,15,NULL,1,1,1,1,1,1),
(16,1,16,NULL,1,1,1,1,1,1),
(17,1,17,NULL,1,1,1,1,1,1),
(18,1,18,NULL,1,1,1,1,1,1),
(19,1,19,NULL,1,1,1,1,1,1),
(20,1,20,NULL,1,1,1,1,1,1),
(21,1,21,NULL,1,1,1,1,1,1),
(22,1,22,NULL,1,1,1,1,1,1),
(23,1,23,NULL,1,1,1,1,1,1),
(24,1,24,NULL,1,1,1,1,1,1),
(25,1,25,NULL,1,1,1,1,1,1),
(26,1,26,NULL,1,1,1,1,1,1),
(27,1,27,NULL,1,1,1,1,1,1),
(28,1,28,NULL,1,1,1,1,1,1),
(29,1,29,NULL,1,1,1,1,1,1),
(30,1,30,NULL,1,1,1,1,1,1),
(31,1,31,NULL,1,1,1,1,1,1),
(32,1,32,NULL,1,1,1,1,1,1),
(33,1,33,NULL,1,1,1,1,1,1),
(34,1,34,NULL,1,1,1,1,1,1),
(35,1,35,NULL,1,1,1,1,1,1),
(36,1,36,NULL,1,1,1,1,1,1),
(37,1,37,NULL,1,1,1,1,1,1),
(38,1,38,NULL,1,1,1,1,1,1),
(39,1,39,NULL,1,1,1,1,1,1),
(40,1,40,NULL,1,1,1,1,1,1),
(41,1,41,NULL,1,1,1,1,1,1),
(42,1,42,NULL,1,1,1,1,1,1),
(43,1,43,NULL,1,1,1,1,1,1),
(44,1,44,NULL,1,1,1,1,1,1),
(45,1,45,NULL,1,1,1,1,1,1),
(46,1,46,NULL,1,1,1,1,1,1),
(47,1,47,NULL,1,1,1,1,1,1),
(48,1,48,NULL,1,1,1,1,1,1),
(49,1,49,NULL,1,1,1,1,1,1),
(50,1,50,NULL,1,1,1,1,1,1),
(51,1,51,NULL,1,1,1,1,1,1),
(52,1,52,NULL,1,1,1,1,1,1),
(53,1,53,NULL,1,1,1,1,1,1),
(54,1,54,NULL,1,1,1,1,1,1),
(55,1,55,NULL,1,1,1,1,1,1),
(56,1,56,NULL,1,1,1,1,1,1),
(57,1,57,NULL,1,1,1,1,1,1),
(58,1,58,NULL,1,1,1,1,1,1),
(59,1,59,NULL,1,1,1,1,1,1),
(60,1,60,NULL,1,1,1,1,1,1),
(61,1,61,NULL,1,1,1,1,1,1),
(62,1,62,NULL,1,1,1,1,1,1),
(63,1,63,NULL,1,1,1,1,1,1),
(64,1,64,NULL,1,1,1,1,1,1),
(65,1,65,NULL,1,1,1,1,1,1),
(66,1,66,NULL,1,1,1,1,1,1),
(67,1,67,NULL,1,1,1,1,1,1),
(68,1,68,NULL,1,1,1,1,1,1),
(69,1,69,NULL,1,1,1,1,1,1),
(70,1,70,NULL,1,1,1,1,1,1),
(71,1,71,NULL,1,1,1,1,1,1),
(72,1,72,NULL,1,1,1,1,1,1),
(73,1,73,NULL,1,1,1,1,1,1),
(74,1,74,NULL,1,1,1,1,1,1),
(75,1,75,NULL,1,1,1,1,1,1),
(76,1,76,NULL,1,1,1,1,1,1),
(77,1,77,NULL,1,1,1,1,1,1),
(78,1,78,NULL,1,1,1,1,1,1),
(79,1,79,NULL,1,1,1,1,1,1),
(80,1,80,NULL,1,1,1,1,1,1),
(81,1,81,NULL,1,1,1,1,1,1),
(82,1,82,NULL,1,1,1,1,1,1),
(83,1,83,NULL,1,1,1,1,1,1),
(84,2,1,NULL,1,1,1,1,1,1),
(85,2,2,NULL,1,1,1,1,1,1),
(86,2,3,NULL,1,1,1,1,1,1),
(87,2,4,NULL,1,1,1,1,1,1),
(88,2,5,NULL,1,1,1,1,1,1),
(89,2,6,NULL,1,1,1,1,1,1),
(90,2,7,NULL,1,1,1,1,1,1),
(91,2,8,NULL,1,1,1,1,1,1),
(92,2,9,NULL,1,1,1,1,1,1),
(93,2,10,NULL,1,1,1,1,1,1),
(94,2,11,NULL,1,1,1,1,1,1),
(95,2,12,NULL,1,1,1,1,1,1),
(96,2,13,NULL,1,1,1,1,1,1),
(97,2,14,NULL,1,1,1,1,1,1),
(98,2,15,NULL,1,1,1,1,1,1),
(99,2,16,NULL,1,1,1,1,1,1),
(100,2,17,NULL,1,1,1,1,1,1),
(101,2,18,NULL,1,1,1,1,1,1),
(102,2,19,NULL,1,1,1,1,1,1),
(103,2,20,NULL,1,1,1,1,1,1),
(104,2,21,NULL,1,1,1,1,1,1),
(105,2,22,NULL,1,1,1,1,1,1),
(106,2,23,NULL,1,1,1,1,1,1),
(107,2,24,NULL,1,1,1,1,1,1),
(108,2,25,NULL,1,1,1,1,1,1),
(109,2,26,NULL,1,1,1,1,1,1),
(110,2,27,NULL,1,1,1,1,1,1),
(111,2,28,NULL,1,1,1,1,1,1),
(112,2,29,NULL,1,1,1,1,1,1),
(113,2,30,NULL,1,1,1,1,1,1),
(114,2,31,NULL,1,1,1,1,1,1),
(115,2,32,NULL,1,1,1,1,1,1),
(116,2,33,NULL,1,1,1,1,1,1),
(117,2,34,NULL,1,1,1,1,1,1),
(118,2,35,NULL,1,1,1,1,1,1),
(119,2,36,NULL,1,1,1,1,1,1),
(120,2,37,NULL,1,1,1,1,1,1),
(121,2,38,NULL,1,1,1,1,1,1),
(122,2,39,NULL,1,1,1,1,1,1),
(123,2,40,NULL,1,1,1,1,1,1),
(124,2,41,NULL,1,1,1,1,1,1),
(125,2,42,NULL,1,1,1,1,1,1),
(126,2,43,NULL,1,1,1,1,1,1),
(127,2,44,NULL,1,1,1,1,1,1),
(128,2,45,NULL,1,1,1,1,1,1),
(129,2,46,NULL,1,1,1,1,1,1),
(130,2,47,NULL,1,1,1,1,1,1),
(131,2,48,NULL,1,1,1,1,1,1),
(132,2,49,NULL,1,1,1,1,1,1),
(133,2,50,NULL,1,1,1,1,1,1),
(134,2,51,NULL,1,1,1,1,1,1),
(135,2,52,NULL,1,1,1,1,1,1),
(136,2,53,NULL,1,1,1,1,1,1),
(137,2,54,NULL,1,1,1,1,1,1),
(138,2,55,NULL,1,1,1,1,1,1),
(139,2,56,NULL,1,1,1,1,1,1),
(140,2,57,NULL,1,1,1,1,1,1),
(141,2,58,NULL,1,1,1,1,1,1),
(142,2,59,NULL,1,1,1,1,1,1),
(143,2,60,NULL,1,1,1,1,1,1),
(144,2,61,NULL,1,1,1,1,1,1),
(145,2,62,NULL,1,1,1,1,1,1),
(146,2,63,NULL,1,1,1,1,1,1),
(147,2,64,NULL,1,1,1,1,1,1),
(148,2,65,NULL,1,1,1,1,1,1),
(149,2,66,NULL,1,1,1,1,1,1),
(150,2,67,NULL,1,1,1,1,1,1),
(151,2,68,NULL,1,1,1,1,1,1),
(152,2,69,NULL,1,1,1,1,1,1),
(153,2,70,NULL,1,1,1,1,1,1),
(154,2,71,NULL,1,1,1,1,1,1),
(155,2,72,NULL,1,1,1,1,1,1),
(156,2,73,NULL,1,1,1,1,1,1),
(157,2,74,NULL,1,1,1,1,1,1),
(158,2,75,NULL,1,1,1,1,1,1),
(159,2,76,NULL,1,1,1,1,1,1),
(160,2,77,NULL,1,1,1,1,1,1),
(161,2,78,NULL,1,1,1,1,1,1),
(162,2,79,NULL,1,1,1,1,1,1),
(163,2,80,NULL,1,1,1,1,1,1),
(164,2,81,NULL,1,1,1,1,1,1),
(165,2,82,NULL,1,1,1,1,1,1),
(166,2,83,NULL,1,1,1,1,1,1),
(167,1,9,1,1,1,1,1,1,1);

-- Department that receives maintenance service orders (FormOrdenServicio).
INSERT IGNORE INTO departamentos (id_departamentos, nombre, correo, servicio, status) VALUES (1, 'MANTENIMIENTO', 'mantenimiento@localhost', 1, 1);
