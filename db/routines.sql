-- Stored routines the program calls in database lannenex (loaded by db/setup.sh; safe to load again).
-- Stock arithmetic shared by the functions: a movement detail counts + for an entry type
-- (tipooperacion 1), - for an exit type (tipooperacion 2), and for production/conversion types
-- (tipooperacion 0) + on the produced side (produccion=1 or conversion=1) and - on the consumed side.
-- Initial-inventory movements (inventarioinicial=1) hold a closing stock, not a change.

USE lannenex;

DELIMITER $$

-- ClassInventario.Producir: one production movement of type pTipo (PRODUCCION=1); the product
-- enters with produccion=1, each active component of compuestodetalle leaves with produccion=0,
-- and the branch's inventario rows follow.
CREATE OR REPLACE PROCEDURE AltaProduccion(IN pArticulo INT, IN pCantidad DECIMAL(14,4), IN pSucursal INT,
    IN pUsuario INT, IN pUsuarioSuc INT, IN pTipo INT, IN pDetalles TEXT, IN pFecha DATETIME)
BEGIN
    DECLARE vMovimiento INT;
    INSERT INTO inventariomovimiento SET id_tipomovimientoinventario = pTipo, fechaalta = pFecha,
        id_sucursal = pSucursal, id_usuario = pUsuario, id_usuariosucursal = pUsuarioSuc, status = 1,
        actualizacion = NOW(), tabla = 'ARTICULO', id_tabla = pArticulo, detalles = IFNULL(pDetalles, '');
    SET vMovimiento = LAST_INSERT_ID();

    INSERT INTO inventariomovimientodetalle (id_sucursal, id_inventariomovimiento, id_inventariomovimientosucursal,
        id_articulo, produccion, conversion, cantidad, fechaalta, status)
    VALUES (pSucursal, vMovimiento, pSucursal, pArticulo, 1, 0, pCantidad, pFecha, 1);

    INSERT INTO inventariomovimientodetalle (id_sucursal, id_inventariomovimiento, id_inventariomovimientosucursal,
        id_articulo, produccion, conversion, cantidad, fechaalta, status)
    SELECT pSucursal, vMovimiento, pSucursal, cd.id_articulo, 0, 0, IFNULL(cd.cantidad, 0) * pCantidad, pFecha, 1
    FROM compuestodetalle cd WHERE cd.id_articulocompuesto = pArticulo AND cd.status = 1;

    UPDATE inventario SET existencia = IFNULL(existencia, 0) + pCantidad, actualizacion = NOW()
    WHERE id_articulo = pArticulo AND id_sucursal = pSucursal;

    UPDATE inventario i INNER JOIN compuestodetalle cd ON (cd.id_articulo = i.id_articulo)
    SET i.existencia = IFNULL(i.existencia, 0) - IFNULL(cd.cantidad, 0) * pCantidad, i.actualizacion = NOW()
    WHERE cd.id_articulocompuesto = pArticulo AND cd.status = 1 AND i.id_sucursal = pSucursal;
END$$

-- FormCortedeCaja (INVENTARIO_CORTE = 1): the day's closing stock of every active inventario row
-- of the branch as one initial-inventory movement dated pFecha, which the next day's reports read
-- as their opening stock. A second cut on the same day replaces the first one.
CREATE OR REPLACE PROCEDURE corteInventario(IN pSucursal INT, IN pUsuario INT, IN pUsuarioSuc INT, IN pFecha DATE)
BEGIN
    DECLARE vTipo INT;
    DECLARE vMovimiento INT;
    SELECT id_tipomovimientoinventario INTO vTipo FROM tipomovimientoinventario
    WHERE inventarioinicial = 1 AND status = 1 LIMIT 1;

    UPDATE inventariomovimiento SET status = 0, actualizacion = NOW()
    WHERE id_sucursal = pSucursal AND id_tipomovimientoinventario = vTipo AND DATE(fechaalta) = pFecha AND status = 1;

    INSERT INTO inventariomovimiento SET id_tipomovimientoinventario = vTipo,
        fechaalta = TIMESTAMP(pFecha, CURTIME()), id_sucursal = pSucursal, id_usuario = pUsuario,
        id_usuariosucursal = pUsuarioSuc, status = 1, actualizacion = NOW(), detalles = 'CORTE DE INVENTARIO';
    SET vMovimiento = LAST_INSERT_ID();

    INSERT INTO inventariomovimientodetalle (id_sucursal, id_inventariomovimiento, id_inventariomovimientosucursal,
        id_articulo, produccion, conversion, cantidad, fechaalta, status)
    SELECT pSucursal, vMovimiento, pSucursal, i.id_articulo, 0, 0, IFNULL(i.existencia, 0), TIMESTAMP(pFecha, CURTIME()), 1
    FROM inventario i WHERE i.id_sucursal = pSucursal AND i.status = 1;
END$$

-- FormConsultaTiempos.MostrarDatos: the timing of each sale of the branch between pInicio and pFin.
-- pTipo 1 mostrador, 2 domicilio, 3 consumo, 4 cortesia, 5 all; pAceptadas 1 keeps only the
-- driver whose usuario is pRepartidor and nombre is pNombre. Cancelled folios carry an asterisk.
CREATE OR REPLACE PROCEDURE TiemposReparto(IN pSucursal INT, IN pInicio DATETIME, IN pFin DATETIME, IN pTipo INT,
    IN pAceptadas INT, IN pRepartidor VARCHAR(100), IN pNombre VARCHAR(200))
BEGIN
    SELECT IF(v.status IN (0, 3), CONCAT(v.id_venta, '*'), CONCAT(v.id_venta)) AS FOLIO,
        TRIM(CONCAT(IFNULL(c.nombre, ''), ' ', IFNULL(c.apellido, ''))) AS CLIENTE,
        DATE_FORMAT(t.horaventa, '%H:%i:%s') AS H_VENTA,
        DATE_FORMAT(t.horapaquete, '%H:%i:%s') AS H_PREPARA,
        TIMEDIFF(t.horapaquete, t.horaventa) AS dif1,
        t.horasalida AS salida,
        TIMEDIFF(t.horasalida, TIME(t.horapaquete)) AS dif2,
        t.horavuelta AS regreso,
        TIMEDIFF(t.horavuelta, t.horasalida) AS dif3,
        IFNULL(p.nombre, '') AS PLATAFORMA,
        TRIM(CONCAT(IFNULL(u.nombre, ''), ' ', IFNULL(u.apellido, ''))) AS repartidor,
        v.pagototal AS total,
        t.bolsa, v.todopagado, v.status, tv.tipo
    FROM tiempo t
    INNER JOIN venta v ON (v.id_venta = t.id_venta AND v.id_sucursal = t.id_ventasucursal)
    LEFT JOIN tipoventa tv ON (tv.id_tipoventa = v.id_tipoventa)
    LEFT JOIN cliente c ON (c.id_cliente = v.id_cliente AND c.id_sucursal = v.id_clientesucursal)
    LEFT JOIN plataforma p ON (p.id_plataforma = v.id_plataforma)
    LEFT JOIN usuario u ON (u.id_usuario = t.id_usuariorepartidor AND u.id_sucursal = t.id_usuariorepartidorsucursal)
    WHERE t.id_sucursal = pSucursal AND v.fechaalta BETWEEN pInicio AND pFin
      AND (pTipo = 5 OR v.id_tipoventa = CASE pTipo WHEN 1 THEN 1 WHEN 2 THEN 2 WHEN 3 THEN 3 WHEN 4 THEN 6 END)
      AND (pAceptadas <> 1 OR (u.usuario = pRepartidor AND u.nombre = pNombre))
    ORDER BY v.fechaalta;
END$$

-- Signed quantity of the branch's movements of one article after pDesde up to pHasta (dates).
CREATE OR REPLACE FUNCTION movimientos_articulo(pSucursal INT, pArticulo INT, pDesde DATE, pHasta DATE)
RETURNS DECIMAL(14,4) READS SQL DATA
BEGIN
    RETURN (SELECT IFNULL(SUM(CASE tm.tipooperacion WHEN 1 THEN imd.cantidad WHEN 2 THEN -imd.cantidad
                ELSE IF(imd.produccion = 1 OR imd.conversion = 1, imd.cantidad, -imd.cantidad) END), 0)
        FROM inventariomovimiento im
        INNER JOIN inventariomovimientodetalle imd ON (imd.id_inventariomovimiento = im.id_inventariomovimiento AND imd.id_sucursal = im.id_sucursal)
        INNER JOIN tipomovimientoinventario tm ON (tm.id_tipomovimientoinventario = im.id_tipomovimientoinventario)
        WHERE im.id_sucursal = pSucursal AND imd.id_articulo = pArticulo AND im.status IN (1, 2) AND imd.status = 1
          AND tm.inventarioinicial = 0 AND DATE(im.fechaalta) > IFNULL(pDesde, '1000-01-01') AND DATE(im.fechaalta) <= pHasta);
END$$

-- FormPedidos: the article's stock from the branch's latest physical count, or the inventario
-- stock when it was never counted.
CREATE OR REPLACE FUNCTION InventarioFisico(pSucursal INT, pArticulo INT)
RETURNS DECIMAL(14,4) READS SQL DATA
BEGIN
    DECLARE vFecha DATE;
    SELECT MAX(DATE(fechaalta)) INTO vFecha FROM inventariofisico
    WHERE id_sucursal = pSucursal AND id_articulo = pArticulo AND status = 1;
    IF vFecha IS NULL THEN
        RETURN (SELECT existencia FROM inventario WHERE id_sucursal = pSucursal AND id_articulo = pArticulo LIMIT 1);
    END IF;
    RETURN (SELECT SUM(fisico) FROM inventariofisico
        WHERE id_sucursal = pSucursal AND id_articulo = pArticulo AND status = 1 AND DATE(fechaalta) = vFecha);
END$$

-- ClassComplentosPedido: stock on pFecha = the last physical count before that day plus the
-- movements since.
CREATE OR REPLACE FUNCTION existencia_sistema(pSucursal INT, pArticulo INT, pFecha DATE)
RETURNS DECIMAL(14,4) READS SQL DATA
BEGIN
    DECLARE vFecha DATE;
    SELECT MAX(DATE(fechaalta)) INTO vFecha FROM inventariofisico
    WHERE id_sucursal = pSucursal AND status = 1 AND DATE(fechaalta) < pFecha;
    RETURN IFNULL((SELECT SUM(fisico) FROM inventariofisico WHERE id_sucursal = pSucursal AND id_articulo = pArticulo
            AND status = 1 AND DATE(fechaalta) = vFecha), 0)
        + movimientos_articulo(pSucursal, pArticulo, vFecha, pFecha);
END$$

-- ClassComplentosPedido (branches with invperpetuo = 1): stock on pFecha = the last closing stock
-- (initial-inventory movement, written by corteInventario) before that day plus the movements since.
CREATE OR REPLACE FUNCTION existencia_perpetuo(pSucursal INT, pArticulo INT, pFecha DATE)
RETURNS DECIMAL(14,4) READS SQL DATA
BEGIN
    DECLARE vFecha DATE;
    SELECT MAX(DATE(im.fechaalta)) INTO vFecha FROM inventariomovimiento im
    INNER JOIN tipomovimientoinventario tm ON (tm.id_tipomovimientoinventario = im.id_tipomovimientoinventario)
    WHERE im.id_sucursal = pSucursal AND im.status = 1 AND tm.inventarioinicial = 1 AND DATE(im.fechaalta) < pFecha;
    RETURN IFNULL((SELECT SUM(imd.cantidad) FROM inventariomovimiento im
            INNER JOIN inventariomovimientodetalle imd ON (imd.id_inventariomovimiento = im.id_inventariomovimiento AND imd.id_sucursal = im.id_sucursal)
            INNER JOIN tipomovimientoinventario tm ON (tm.id_tipomovimientoinventario = im.id_tipomovimientoinventario)
            WHERE im.id_sucursal = pSucursal AND imd.id_articulo = pArticulo AND im.status = 1 AND imd.status = 1
              AND tm.inventarioinicial = 1 AND DATE(im.fechaalta) = vFecha), 0)
        + movimientos_articulo(pSucursal, pArticulo, vFecha, pFecha);
END$$

DELIMITER ;
