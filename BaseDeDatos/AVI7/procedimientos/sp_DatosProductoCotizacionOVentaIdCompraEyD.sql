-- Los datos de venta de una partida de compra dada, con las columnas de sp_DatosProductoCotizacionOVenta
-- (042 clsMantProductos.DSDatosProductoVenta por IdCompraE e IdCompraD ← 056 ucCaja, 089).
DROP PROCEDURE IF EXISTS sp_DatosProductoCotizacionOVentaIdCompraEyD;
DELIMITER //
CREATE PROCEDURE sp_DatosProductoCotizacionOVentaIdCompraEyD(IN pIdCompraE INT, IN pIdCompraD INT)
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
     WHERE D.IdCompraE = pIdCompraE AND D.IdCompraD = pIdCompraD;
END //
DELIMITER ;
