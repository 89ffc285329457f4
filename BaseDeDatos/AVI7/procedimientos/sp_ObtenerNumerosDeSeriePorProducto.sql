-- Los números de serie del renglón de compra de un producto (042 clsMantProductos.DSDatosProductoVenta).
DROP PROCEDURE IF EXISTS sp_ObtenerNumerosDeSeriePorProducto;
DELIMITER //
CREATE PROCEDURE sp_ObtenerNumerosDeSeriePorProducto(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    SELECT NumeroDeSerie FROM AVI014COMDSeries WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
END //
DELIMITER ;
