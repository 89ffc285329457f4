-- Abre el renglón siguiente de un pedido para un producto; responde Resultado = 'OK' y su IdPedidoD
-- (042 clsMantPedidos.RegistrarPedidoDetalle, 089 ObtenerConsecutivoDetalleDePedido).
DROP PROCEDURE IF EXISTS sp_RegistrarPedidoDetalle;
DELIMITER //
CREATE PROCEDURE sp_RegistrarPedidoDetalle(IN pIdPedidoE INT, IN pProducto VARCHAR(30))
BEGIN
    DECLARE vIdPedidoD INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdPedidoD;
    SELECT IFNULL(MAX(IdPedidoD), 0) + 1 INTO vIdPedidoD FROM PedidosD WHERE IdPedidoE = pIdPedidoE;
    INSERT INTO PedidosD (IdPedidoE, IdPedidoD, Producto) VALUES (pIdPedidoE, vIdPedidoD, pProducto);
    SELECT 'OK' AS Resultado, vIdPedidoD AS IdPedidoD;
END //
DELIMITER ;
