-- Un producto por su código, con los datos de su última partida de compra (IdCompraE, IdCompraD, claves
-- SAT de producto y unidad, kit, subproductos), como el catálogo lo muestra (042 clsMantProductos.
-- DSDatosProductoVenta; 089 ucPedido lo captura en un pedido), con lo que la caja (056 ucCaja) lee de su
-- presentación: si admite fracciones y si se le cambian cantidad, importe o descripción.
DROP PROCEDURE IF EXISTS sp_DatosProductoCotizacionOVenta;
DELIMITER //
CREATE PROCEDURE sp_DatosProductoCotizacionOVenta(IN pAlmacen INT, IN pProducto VARCHAR(30))
BEGIN
    SELECT D.Producto, D.Descripcion, D.ClaveProdServ, D.ClaveUnidad, D.IdCompraE, D.IdCompraD,
           D.KitArmado AS `Kit armado`, D.RequiereSP AS RequiereSubProducto, D.CantidadSP AS CantidadSubProductos,
           COALESCE(P.`Permite fracciones`, 0) AS `Permite fracciones`,
           COALESCE(P.`Permitir cambiar cantidad de producto`, 0) AS `Permitir cambiar cantidad de producto`,
           COALESCE(P.`Permitir cambiar importe del producto`, 0) AS `Permitir cambiar importe del producto`,
           COALESCE(P.`Permitir cambiar descripcion del producto`, 0) AS `Permitir cambiar descripcion del producto`,
           D.ProductoPP AS ProductoSobrePedido
      FROM AVI014COMD D
      LEFT JOIN AVI009PRE P ON P.Presentacion = D.Presentacion
     WHERE D.IdCompraD = (SELECT MAX(IdCompraD) FROM AVI014COMD WHERE Producto = pProducto);
END //
DELIMITER ;
