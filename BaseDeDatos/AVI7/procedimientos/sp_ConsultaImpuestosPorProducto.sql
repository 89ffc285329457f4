-- Los impuestos del renglón de compra de un producto (042 clsMantProductos.DSDatosProductoVenta).
DROP PROCEDURE IF EXISTS sp_ConsultaImpuestosPorProducto;
DELIMITER //
CREATE PROCEDURE sp_ConsultaImpuestosPorProducto(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    SELECT ClaveImpuesto, TipoDeImpuesto, Descripcion, Porcentaje, ValorMaximo, `Impuesto fijo`, Lista
      FROM AVI014COMDImpuestos
     WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD;
END //
DELIMITER ;
