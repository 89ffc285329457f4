-- El renglón de pedido que el editor de productos liga a la partida (042 clsMantPedidos.ConsultaPedidoD ←
-- 004 ucProducto BuscarYValidarIdPedidoD, que compara CantidadD con la cantidad capturada y muestra la
-- Descripcion). El renglón del pedido más reciente con ese número va primero.
DROP PROCEDURE IF EXISTS sp_ConsultaPedidoD;
DELIMITER //
CREATE PROCEDURE sp_ConsultaPedidoD(IN pIdPedidoD INT)
BEGIN
    SELECT IdPedidoE, IdPedidoD, Producto, Descripcion, Cantidad AS CantidadD, ClaveProdServ, ClaveUnidad
      FROM PedidosD
     WHERE IdPedidoD = pIdPedidoD
     ORDER BY IdPedidoE DESC;
END //
DELIMITER ;
