-- Abre un pedido a proveedor; responde Resultado = 'OK' y el IdPedidoE asignado
-- (042 clsMantPedidos.RegistrarPedidoEncabezado, 089 ObtenerConsecutivoDePedido).
DROP PROCEDURE IF EXISTS sp_RegistrarPedidoEncabezado;
DELIMITER //
CREATE PROCEDURE sp_RegistrarPedidoEncabezado(IN pAlmacen INT, IN pProveedor INT, IN pFechaPedido DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdPedidoE;
    INSERT INTO PedidosE (Almacen, Proveedor, FechaPedido) VALUES (pAlmacen, pProveedor, pFechaPedido);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdPedidoE;
END //
DELIMITER ;
