-- Los renglones de una venta (042 clsMantOpCaja.DatosVentaDetalle y DSDatosVentaYVentaDetalle;
-- 010, 065, 077, 097; 097 lee la secuencia del renglón y los nombres de precio e importe que usa).
-- PiezasDCliente: las piezas del renglón ya devueltas en notas de crédito no canceladas (065 ucSeleccionarProductos).
DROP PROCEDURE IF EXISTS sp_DatosVentaDetalle;
DELIMITER //
CREATE PROCEDURE sp_DatosVentaDetalle(IN pIdVenta INT)
BEGIN
    SELECT IdVentaE, IdVentaD, NULL AS ClaveProdServ, Producto, Descripcion, Cantidad, (SELECT IFNULL(SUM(n.CantidadDevuelta), 0) FROM NotasDeCreditoD n JOIN NotasDeCreditoE e ON e.IdNDCE = n.IdNDCE
             WHERE n.IdVentaD = VentasD.IdVentaD AND NOT e.Cancelada) AS PiezasDCliente, Moneda, TipoCambio,
           Precio AS PrecioFinal, PrecioMN AS PrecioFinalMN, PorcentajeDeDescuento,
           Importe AS ImporteVenta, ImporteMN AS ImporteVentaMN, ListaDePrecios AS `Lista de precios`,
           NumeroDeSerie, IdCompraE, IdCompraD, ROW_NUMBER() OVER (ORDER BY IdVentaD) AS Secuencia,
           Precio AS `Precio unitario`, 0 AS `Importe de aportacion excenta`, Importe AS `Importe de venta`,
           PorcentajeDeDescuento AS PorcentajeDescuento, NULL AS ClaveUnidad, NumeroDeSerie AS `Numero de serie`, NULL AS CuentaPredial
      FROM VentasD
     WHERE IdVentaE = pIdVenta
     ORDER BY IdVentaD;
END //
DELIMITER ;
