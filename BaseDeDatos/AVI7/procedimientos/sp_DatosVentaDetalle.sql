-- Los renglones de una venta (042 clsMantOpCaja.DatosVentaDetalle y DSDatosVentaYVentaDetalle;
-- 010, 065, 097).
DROP PROCEDURE IF EXISTS sp_DatosVentaDetalle;
DELIMITER //
CREATE PROCEDURE sp_DatosVentaDetalle(IN pIdVenta INT)
BEGIN
    SELECT IdVentaE, IdVentaD, Producto, Descripcion, Cantidad, Moneda, TipoCambio,
           Precio AS PrecioFinal, PrecioMN AS PrecioFinalMN, PorcentajeDeDescuento,
           Importe AS ImporteVenta, ImporteMN AS ImporteVentaMN, ListaDePrecios AS `Lista de precios`,
           NumeroDeSerie, IdCompraE, IdCompraD
      FROM VentasD
     WHERE IdVentaE = pIdVenta
     ORDER BY IdVentaD;
END //
DELIMITER ;
