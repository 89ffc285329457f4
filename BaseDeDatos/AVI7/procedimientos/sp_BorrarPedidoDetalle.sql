-- Borra un renglón de un pedido a proveedor; responde Resultado (042 clsMantPedidos.BorrarPedidoDetalle,
-- 089 ucPedido al modificar o borrar un producto del pedido).
DROP PROCEDURE IF EXISTS sp_BorrarPedidoDetalle;
DELIMITER //
CREATE PROCEDURE sp_BorrarPedidoDetalle(IN pIdPedidoE INT, IN pIdPedidoD INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM PedidosD WHERE IdPedidoE = pIdPedidoE AND IdPedidoD = pIdPedidoD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
