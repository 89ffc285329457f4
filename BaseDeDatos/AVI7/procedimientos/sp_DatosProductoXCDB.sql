-- Un producto por su código de barras (el código alterno de su última partida de compra), con las
-- columnas de sp_DatosProductoCotizacionOVenta (042 clsMantProductos.DSDatosProductoVenta lo busca
-- así cuando el código tecleado no es el del producto).
DROP PROCEDURE IF EXISTS sp_DatosProductoXCDB;
DELIMITER //
CREATE PROCEDURE sp_DatosProductoXCDB(IN pAlmacen INT, IN pProducto VARCHAR(50))
BEGIN
    SELECT D.Producto, D.Descripcion, D.ClaveProdServ, D.ClaveUnidad, D.IdCompraE, D.IdCompraD,
           D.KitArmado AS `Kit armado`, D.RequiereSP AS RequiereSubProducto, D.CantidadSP AS CantidadSubProductos
      FROM AVI014COMD D
     WHERE D.IdCompraD = (SELECT MAX(IdCompraD) FROM AVI014COMD WHERE CodigoAlterno = pProducto);
END //
DELIMITER ;
