-- Cuántos renglones vendidos sobre pedido (PSP) lleva el pedido a proveedor que la compra nombra en su
-- orden de compra (042 clsMantCompras.ExistenProductosSPEnLaVenta; 057 ucCompras, Pago).
DROP PROCEDURE IF EXISTS sp_ExistenProductosSPEnLaVenta;
DELIMITER //
CREATE PROCEDURE sp_ExistenProductosSPEnLaVenta(IN pIdCompraE INT)
BEGIN
    SELECT COUNT(*) AS Productos
      FROM AVI014COM c
      JOIN PedidosD p ON p.IdPedidoE = c.OrdenDeCompra
     WHERE c.IdCompraE = pIdCompraE AND p.ProductoSobrePedido AND p.IdVentaD IS NOT NULL;
END //
DELIMITER ;
