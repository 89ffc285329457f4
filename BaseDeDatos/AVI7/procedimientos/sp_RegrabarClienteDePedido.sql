-- Cambia el cliente de un pedido; responde Resultado (042 clsMantPedidos.RegrabarClienteDePedido).
DROP PROCEDURE IF EXISTS sp_RegrabarClienteDePedido;
DELIMITER //
CREATE PROCEDURE sp_RegrabarClienteDePedido(IN pIdPedidoE INT, IN pCliente INT)
BEGIN
    UPDATE PedidosE SET Cliente = NULLIF(pCliente, 0) WHERE IdPedidoE = pIdPedidoE;
    SELECT IF((SELECT COUNT(*) FROM PedidosE WHERE IdPedidoE = pIdPedidoE) > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
