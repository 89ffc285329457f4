-- Los productos de un pedido para un proveedor, con los datos del cliente del pedido que la orden de
-- compra toma como domicilio de entrega cuando el pedido no tiene uno (042 clsMantPedidos.
-- ProductosSobrePedidoPorIdPedidoE; 034 frmOrdenDeCompra, tabla ODC).
DROP PROCEDURE IF EXISTS sp_ProductosSPPorIdPedidoEyProveedor;
DELIMITER //
CREATE PROCEDURE sp_ProductosSPPorIdPedidoEyProveedor(IN pIdPedidoE INT, IN pProveedor INT)
BEGIN
    SELECT E.IdPedidoE, D.IdPedidoD, E.FechaPedido, E.Proveedor, P.Nombre AS ProveedorNombre,
           D.Producto, D.Descripcion, D.ClaveUnidad, D.Cantidad, D.PrecioUnitario,
           D.Cantidad * D.PrecioUnitario AS Importe, E.Cliente, C.Nombre AS ClienteNombre,
           C.Calle AS CalleCliente, C.NoExterior AS NoExteriorCliente, C.NoInterior AS NoInteriorCliente,
           C.Colonia AS ColoniaCliente, C.Municipio AS MunicipioNombreCliente, C.Estado AS EstadoCliente,
           C.Telefono AS TelefonoCliente, C.Movil AS CelularCliente,
           C.`e-mail1` AS eMail1Cliente, C.`e-mail2` AS eMail2Cliente
      FROM PedidosE E
      JOIN PedidosD D ON D.IdPedidoE = E.IdPedidoE
      LEFT JOIN AVI010PRV P ON P.Proveedor = E.Proveedor
      LEFT JOIN AVI023CLI C ON C.Cliente = E.Cliente
     WHERE E.IdPedidoE = pIdPedidoE AND E.Proveedor = pProveedor
     ORDER BY D.IdPedidoD;
END //
DELIMITER ;
