-- Cambia el proveedor de un pedido; responde Resultado (042 clsMantPedidos.RegrabarProveedorDePedido).
DROP PROCEDURE IF EXISTS sp_RegrabarProveedorDePedido;
DELIMITER //
CREATE PROCEDURE sp_RegrabarProveedorDePedido(IN pIdPedidoE INT, IN pProveedor INT)
BEGIN
    UPDATE PedidosE SET Proveedor = pProveedor WHERE IdPedidoE = pIdPedidoE;
    SELECT IF((SELECT COUNT(*) FROM PedidosE WHERE IdPedidoE = pIdPedidoE) > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
