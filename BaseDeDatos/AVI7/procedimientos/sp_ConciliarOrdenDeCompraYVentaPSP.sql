-- Concilia la compra con las ventas sobre pedido (PSP) de su orden de compra: cada renglón de venta
-- que el pedido a proveedor lleva toma como su compra la partida de esta compra con el mismo producto,
-- y sus piezas salen de ella; responde Resultado = 'OK' (042 clsMantCompras.
-- ConciliarOrdenDeCompraYVentaPSP; 057 ucCompraIndividual al grabar una compra con orden de compra,
-- ucCompras, Pago).
DROP PROCEDURE IF EXISTS sp_ConciliarOrdenDeCompraYVentaPSP;
DELIMITER //
CREATE PROCEDURE sp_ConciliarOrdenDeCompraYVentaPSP(IN pIdCompraE INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE VentasD v
      JOIN PedidosD p ON p.IdVentaE = v.IdVentaE AND p.IdVentaD = v.IdVentaD AND p.ProductoSobrePedido
      JOIN AVI014COM c ON c.OrdenDeCompra = p.IdPedidoE AND c.IdCompraE = pIdCompraE
      JOIN AVI014COMD d ON d.IdCompraD = (SELECT MIN(x.IdCompraD) FROM AVI014COMD x
                                           WHERE x.IdCompraE = pIdCompraE AND x.Producto = v.Producto)
       SET v.IdCompraE = d.IdCompraE, v.IdCompraD = d.IdCompraD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
