-- Los subproductos de los renglones de una venta: los productos que integran el kit de la compra de
-- cada renglón, con su cantidad y el costo de su última compra, como sp_DatosSubProductoIdCompraD
-- (042 clsAVI7N.clsMantOpCaja.DSDatosVentaYVentaDetalle, tabla SubProductos, que 056 ucCaja carga
-- al recuperar una cotización).
DROP PROCEDURE IF EXISTS sp_SubProductosPorVenta;
DELIMITER //
CREATE PROCEDURE sp_SubProductosPorVenta(IN pIdVentaE INT)
BEGIN
    SELECT D.IdVentaE, D.IdVentaD, S.IdKitD AS Secuencia, S.Producto, IFNULL(U.Descripcion, '') AS Descripcion,
           S.Cantidad AS CantidadDeProducto, IFNULL(U.Costo, 0) AS Costo, IFNULL(U.Costo * U.TipoCambio, 0) AS CostoMN
      FROM VentasD D
      JOIN AVI014COMDSP S ON S.IdCompraD = D.IdCompraD
      LEFT JOIN AVI014COMD U ON U.IdCompraD = (SELECT MAX(X.IdCompraD) FROM AVI014COMD X WHERE X.Producto = S.Producto AND X.KitArmado = 0)
     WHERE D.IdVentaE = pIdVentaE
     ORDER BY D.IdVentaD, S.IdKitD;
END //
DELIMITER ;
