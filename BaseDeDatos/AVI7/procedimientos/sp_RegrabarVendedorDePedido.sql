-- Cambia el vendedor de un pedido; responde Resultado (042 clsMantPedidos.RegrabarVendedorDePedido;
-- 089 frmGrabaEnSP al grabar cada producto del pedido).
DROP PROCEDURE IF EXISTS sp_RegrabarVendedorDePedido;
DELIMITER //
CREATE PROCEDURE sp_RegrabarVendedorDePedido(IN pIdPedidoE INT, IN pVendedor INT)
BEGIN
    UPDATE PedidosE SET Vendedor = pVendedor WHERE IdPedidoE = pIdPedidoE;
    SELECT IF((SELECT COUNT(*) FROM PedidosE WHERE IdPedidoE = pIdPedidoE) > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
