-- Un pedido a proveedor con su encabezado en cada renglón (042 clsMantPedidos.ConsultaPedido y
-- ConsultaPedidoCompleto; 089 ucPedido, 087 ucConsultarPedido y 016 ucOrdenDeCompraMCB lo muestran al
-- consultarlo).
DROP PROCEDURE IF EXISTS sp_ConsultaPedido;
DELIMITER //
CREATE PROCEDURE sp_ConsultaPedido(IN pIdPedidoE INT)
BEGIN
    SELECT E.IdPedidoE, DATE(E.FechaPedido) AS FechaPedido, E.Proveedor, P.Nombre AS ProveedorNombre,
           E.Cliente, C.Nombre AS ClienteNombre, E.Estatus, E.Moneda, E.TipoCambio, D.IdPedidoD, E.Almacen AS AlmacenCompra,
           A.Nombre AS AlmacenNombreCompra, D.ClaveProdServ, D.Producto, D.Descripcion, D.ClaveUnidad,
           D.Moneda AS MonedaD, D.TipoCambio AS TipoCambioD, D.Cantidad, D.Cantidad AS CantidadD, D.PrecioUnitario AS PrecioUnitarioD,
           D.PrecioUnitarioMN AS PrecioUnitarioMND, D.Cantidad * D.PrecioUnitario AS ImportePedido,
           D.Cantidad * D.PrecioUnitarioMN AS ImportePedidoMN, D.Cantidad * D.PrecioUnitario AS ImportePedidoD,
           D.Cantidad * D.PrecioUnitarioMN AS ImportePedidoMND, D.ProductoSobrePedido, D.IdVentaE, D.IdVentaD
      FROM PedidosE E
      JOIN PedidosD D ON D.IdPedidoE = E.IdPedidoE
      LEFT JOIN AVI010PRV P ON P.Proveedor = E.Proveedor
      LEFT JOIN AVI023CLI C ON C.Cliente = E.Cliente
      LEFT JOIN AVI002ALM A ON A.Almacen = E.Almacen
     WHERE E.IdPedidoE = pIdPedidoE
     ORDER BY D.IdPedidoD;
END //
DELIMITER ;
