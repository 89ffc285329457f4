-- Los productos que integran un kit, con su descripción y el costo de su última compra (042
-- clsMantCompras.DatosSubProductoIdCompraD; 031 ucArmaKits). IdCompraE e IdCompraD son las columnas
-- dgvIdKitE y dgvIdKitD de la lista del editor: la compra del kit y el renglón del producto en el kit
-- (IdKitD), con las que sp_BorrarSubProductoKit quita ese producto.
DROP PROCEDURE IF EXISTS sp_DatosSubProductoIdCompraD;
DELIMITER //
CREATE PROCEDURE sp_DatosSubProductoIdCompraD(IN pIdCompraE INT, IN pIdCompraD INT)
BEGIN
    SELECT S.IdCompraE, S.IdKitD AS IdCompraD, S.IdKitD AS SubProducto, S.Producto, IFNULL(U.Descripcion, '') AS Descripcion,
           S.Cantidad AS CantidadDeProducto, IFNULL(U.Costo, 0) AS Costo, IFNULL(U.Costo * U.TipoCambio, 0) AS CostoMN
      FROM AVI014COMDSP S
      LEFT JOIN AVI014COMD U ON U.IdCompraD = (SELECT MAX(X.IdCompraD) FROM AVI014COMD X WHERE X.Producto = S.Producto AND X.KitArmado = 0)
     WHERE S.IdCompraE = pIdCompraE AND S.IdCompraD = pIdCompraD
     ORDER BY S.IdKitD;
END //
DELIMITER ;
