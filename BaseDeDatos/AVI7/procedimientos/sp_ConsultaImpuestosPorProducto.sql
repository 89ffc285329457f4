-- Los impuestos que aplica cada lista de precios a la partida de compra de un producto
-- (042 clsMantProductos.DSDatosProductoVenta).
DROP PROCEDURE IF EXISTS sp_ConsultaImpuestosPorProducto;
DELIMITER //
CREATE PROCEDURE sp_ConsultaImpuestosPorProducto(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    SELECT Lista, TipoDeImpuesto, Porcentaje
      FROM AVI014COMDI
     WHERE IdCompraE = pIdCompraE AND IdCompraD = pIdCompraD
     ORDER BY Lista, TipoDeImpuesto;
END //
DELIMITER ;
