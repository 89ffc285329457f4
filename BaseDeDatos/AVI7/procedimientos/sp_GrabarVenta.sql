-- Crea el encabezado de una venta con la siguiente operación de su almacén y caja; responde
-- Resultado, Operacion e IdVentaE (042 clsMantOpCaja.GrabarVenta, que manda la fecha como texto
-- dd-MM-yyyy HH:mm:ss).
DROP PROCEDURE IF EXISTS sp_GrabarVenta;
DELIMITER //
CREATE PROCEDURE sp_GrabarVenta(IN pFechaDeVenta VARCHAR(30), IN pAlmacen INT, IN pCaja INT,
                                IN pMoneda VARCHAR(3), IN pTipoCambio DECIMAL(18,6), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE vFecha DATETIME DEFAULT STR_TO_DATE(pFechaDeVenta, '%d-%m-%Y %H:%i:%s');
    DECLARE vOperacion BIGINT;
    SELECT COALESCE(MAX(Operacion), 0) + 1 INTO vOperacion
      FROM VentasE WHERE Almacen = pAlmacen AND Caja = pCaja;
    INSERT INTO VentasE (FechaDeVenta, Almacen, Caja, Operacion, Moneda, TipoCambio, Usuario, `Fecha de actualizacion`)
    VALUES (vFecha, pAlmacen, pCaja, vOperacion, pMoneda, pTipoCambio, pUsuario, NOW());
    SELECT 'OK' AS Resultado, vOperacion AS Operacion, LAST_INSERT_ID() AS IdVentaE;
END //
DELIMITER ;
