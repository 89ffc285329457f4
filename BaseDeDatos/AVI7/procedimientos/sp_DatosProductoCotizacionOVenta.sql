-- Un producto por su código, con los datos de su última partida de compra (IdCompraE, IdCompraD, claves
-- SAT de producto y unidad, kit, subproductos), como el catálogo lo muestra (042 clsMantProductos.
-- DSDatosProductoVenta; 089 ucPedido lo captura en un pedido).
DROP PROCEDURE IF EXISTS sp_DatosProductoCotizacionOVenta;
DELIMITER //
CREATE PROCEDURE sp_DatosProductoCotizacionOVenta(IN pAlmacen INT, IN pProducto VARCHAR(30))
BEGIN
    SELECT D.Producto, D.Descripcion, D.ClaveProdServ, D.ClaveUnidad, D.IdCompraE, D.IdCompraD,
           D.KitArmado AS `Kit armado`, D.RequiereSP AS RequiereSubProducto, D.CantidadSP AS CantidadSubProductos
      FROM AVI014COMD D
     WHERE D.IdCompraD = (SELECT MAX(IdCompraD) FROM AVI014COMD WHERE Producto = pProducto);
END //
DELIMITER ;
