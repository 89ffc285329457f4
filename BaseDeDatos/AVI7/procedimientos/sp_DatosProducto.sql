-- Los datos de la partida de compra de un producto que se agrega a un kit (042
-- clsMantProductos.ConsultaDatosProducto ← 031 ucArmaKits btnSubProductoKit, que lee Producto,
-- Descripcion, Costo y Permite fracciones): los de sp_DatosProductoIdCompraD.
DROP PROCEDURE IF EXISTS sp_DatosProducto;
DELIMITER //
CREATE PROCEDURE sp_DatosProducto(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    CALL sp_DatosProductoIdCompraD(pIdCompraE, pIdCompraD);
END //
DELIMITER ;
