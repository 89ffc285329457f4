-- Borra un pedido a proveedor con sus productos y su domicilio de entrega; responde Resultado
-- (042 clsMantPedidos.BorrarPedido, 016 ucOrdenDeCompraMCB).
DROP PROCEDURE IF EXISTS sp_BorrarPedido;
DELIMITER //
CREATE PROCEDURE sp_BorrarPedido(IN pIdPedidoE INT)
BEGIN
    DECLARE vExiste INT DEFAULT (SELECT COUNT(*) FROM PedidosE WHERE IdPedidoE = pIdPedidoE);
    DELETE FROM PedidosD WHERE IdPedidoE = pIdPedidoE;
    DELETE FROM DomiciliosDeEntregaPED WHERE IdPedidoE = pIdPedidoE;
    DELETE FROM PedidosE WHERE IdPedidoE = pIdPedidoE;
    SELECT IF(vExiste > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
