-- Los renglones de un pedido a proveedor con su proveedor, sus importes y el precio de venta de cada
-- producto: el de la venta para la que se pidió (sobre pedido) o el de su primera lista de precios
-- (042 clsMantPedidos.ConsultaPedidoCompletoConPrecioVenta; 057 ucCompraIndividual al dejar la orden de
-- compra, tabla Productos).
DROP PROCEDURE IF EXISTS sp_ConsultaPedidoConPrecioVenta;
DELIMITER //
CREATE PROCEDURE sp_ConsultaPedidoConPrecioVenta(IN pIdPedidoE INT)
BEGIN
    SELECT E.IdPedidoE, E.Proveedor, E.Cliente, E.Moneda, E.TipoCambio, D.IdPedidoD, D.ClaveProdServ, D.Producto,
           D.Descripcion, D.ClaveUnidad, D.Cantidad AS CantidadD, D.PrecioUnitario AS PrecioUnitarioD,
           D.PrecioUnitarioMN AS PrecioUnitarioMND, D.Cantidad * D.PrecioUnitario AS ImportePedidoD,
           D.Cantidad * D.PrecioUnitarioMN AS ImportePedidoMND, D.ProductoSobrePedido, D.IdVentaE, D.IdVentaD,
           IFNULL(V.Precio, IFNULL(L.Precio, 0)) AS PrecioFinal, IFNULL(V.PrecioMN, IFNULL(L.Precio, 0)) AS PrecioFinalMN
      FROM PedidosE E
      JOIN PedidosD D ON D.IdPedidoE = E.IdPedidoE
      LEFT JOIN VentasD V ON V.IdVentaE = D.IdVentaE AND V.IdVentaD = D.IdVentaD
      LEFT JOIN AVI015PLP L ON L.Producto = D.Producto
            AND L.Lista = (SELECT MIN(X.Lista) FROM AVI015PLP X WHERE X.Producto = D.Producto)
     WHERE E.IdPedidoE = pIdPedidoE
     ORDER BY D.IdPedidoD;
END //
DELIMITER ;
