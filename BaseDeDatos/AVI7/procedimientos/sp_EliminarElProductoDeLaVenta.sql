-- Quita un producto de la venta de una caja por su número de operación (042
-- clsMantOpCaja.EliminarElProductoDeLaVenta); responde Resultado.
DROP PROCEDURE IF EXISTS sp_EliminarElProductoDeLaVenta;
DELIMITER //
CREATE PROCEDURE sp_EliminarElProductoDeLaVenta(IN pAlmacen INT, IN pCaja INT, IN pOperacion BIGINT, IN pProducto VARCHAR(30))
BEGIN
    DELETE d FROM VentasD d
      JOIN VentasE v ON v.IdVentaE = d.IdVentaE
     WHERE v.Almacen = pAlmacen AND v.Caja = pCaja AND v.Operacion = pOperacion AND d.Producto = pProducto;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
