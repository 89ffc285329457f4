-- Agrega un producto como renglón de la venta IdEncabezado; responde Resultado e IdVentaD
-- (042 clsMantOpCaja.ConsecutivoVentaDetalle; la caja graba después cantidad y precio con
-- sp_RegrabarVentaDetalle).
DROP PROCEDURE IF EXISTS sp_ConsecutivoVentaDetalle;
DELIMITER //
CREATE PROCEDURE sp_ConsecutivoVentaDetalle(IN pIdEncabezado INT, IN pProducto VARCHAR(30))
BEGIN
    INSERT INTO VentasD (IdVentaE, Producto, Descripcion, Cantidad, Precio, Importe)
    VALUES (pIdEncabezado, pProducto, pProducto, 0, 0, 0);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdVentaD;
END //
DELIMITER ;
