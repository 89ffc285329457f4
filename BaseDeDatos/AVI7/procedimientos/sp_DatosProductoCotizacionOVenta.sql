-- Un producto por su código con su última compra (IdCompraE, IdCompraD; 0 si no se ha comprado) y sus
-- claves SAT (042 clsMantProductos.DSDatosProductoVenta; 089 ucPedido lo captura en un pedido).
DROP PROCEDURE IF EXISTS sp_DatosProductoCotizacionOVenta;
DELIMITER //
CREATE PROCEDURE sp_DatosProductoCotizacionOVenta(IN pAlmacen INT, IN pProducto VARCHAR(30))
BEGIN
    SELECT P.Producto, P.Descripcion, P.ClaveProdServ, P.ClaveUnidad,
           IFNULL(MAX(D.IdCompraE), 0) AS IdCompraE, IFNULL(MAX(D.IdCompraD), 0) AS IdCompraD,
           P.KitArmado AS `Kit armado`, P.RequiereSubProducto, P.CantidadSubProductos
      FROM AVI015PRO P
      LEFT JOIN AVI014COMD D ON D.Producto = P.Producto
     WHERE P.Producto = pProducto
     GROUP BY P.Producto;
END //
DELIMITER ;
