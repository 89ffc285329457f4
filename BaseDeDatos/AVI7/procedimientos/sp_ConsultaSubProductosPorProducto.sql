-- Los productos que integran el kit de una partida de compra, como sp_DatosSubProductoIdCompraD (042
-- clsMantProductos.DSDatosProductoVenta, tabla SubProductos, cuando el producto requiere subproductos:
-- 004 ucProducto, 056 ucCaja, 020 ucCapturarSubProducto lee Producto, Descripcion y CantidadDeProducto).
DROP PROCEDURE IF EXISTS sp_ConsultaSubProductosPorProducto;
DELIMITER //
CREATE PROCEDURE sp_ConsultaSubProductosPorProducto(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    CALL sp_DatosSubProductoIdCompraD(pIdCompraE, pIdCompraD);
END //
DELIMITER ;
