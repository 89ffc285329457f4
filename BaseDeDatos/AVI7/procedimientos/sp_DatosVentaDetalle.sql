-- Los renglones de una venta (042 clsMantOpCaja.DatosVentaDetalle y DSDatosVentaYVentaDetalle;
-- 010, 065, 077, 097; 097 lee la secuencia del renglón y los nombres de precio e importe que usa).
-- PiezasDCliente: las piezas del renglón ya devueltas en notas de crédito no canceladas (065 ucSeleccionarProductos).
-- Las claves del SAT del producto y de su unidad son las del renglón de compra del que salió (la
-- factura de 059 las lleva), y el descuento de cada pieza el que el importe deja del precio.
-- 056 ucCaja, al recuperar una cotización, lee los impuestos de cada pieza y del renglón y su valor significativo.
DROP PROCEDURE IF EXISTS sp_DatosVentaDetalle;
DELIMITER //
CREATE PROCEDURE sp_DatosVentaDetalle(IN pIdVenta INT)
BEGIN
    SELECT d.IdVentaE, d.IdVentaD, c.ClaveProdServ, d.Producto, d.Descripcion, d.Cantidad,
           (SELECT IFNULL(SUM(n.CantidadDevuelta), 0) FROM NotasDeCreditoD n JOIN NotasDeCreditoE e ON e.IdNDCE = n.IdNDCE
             WHERE n.IdVentaD = d.IdVentaD AND NOT e.Cancelada) AS PiezasDCliente,
           d.Moneda, d.TipoCambio,
           d.Precio AS PrecioFinal, d.PrecioMN AS PrecioFinalMN, d.PorcentajeDeDescuento,
           d.Importe AS ImporteVenta, d.ImporteMN AS ImporteVentaMN, d.ListaDePrecios AS `Lista de precios`,
           d.NumeroDeSerie, d.IdCompraE, d.IdCompraD, ROW_NUMBER() OVER (ORDER BY d.IdVentaD) AS Secuencia,
           d.Precio AS `Precio unitario`, 0 AS `Importe de aportacion excenta`, d.Importe AS `Importe de venta`,
           d.PorcentajeDeDescuento AS PorcentajeDescuento, c.ClaveUnidad, d.NumeroDeSerie AS `Numero de serie`,
           NULL AS CuentaPredial, d.Precio AS PrecioUnitario, d.PrecioMN AS PrecioUnitarioMN,
           IF(d.Cantidad = 0, 0, (d.Cantidad * d.Precio - d.Importe) / d.Cantidad) AS ImporteDescuento,
           IF(d.Cantidad = 0, 0, (d.Cantidad * d.PrecioMN - d.ImporteMN) / d.Cantidad) AS ImporteDescuentoMN,
           0 AS ImpuestosRetenidos, 0 AS ImpuestosRetenidosMN, 0 AS TotalImpuestosRetenidos, 0 AS TotalImpuestosRetenidosMN,
           IF(d.Cantidad = 0, 0, COALESCE(i.Importe, 0) / d.Cantidad) AS ImpuestosTrasladados,
           IF(d.Cantidad = 0, 0, COALESCE(i.Importe, 0) * d.TipoCambio / d.Cantidad) AS ImpuestosTrasladadosMN,
           COALESCE(i.Importe, 0) AS TotalImpuestosTrasladados, COALESCE(i.Importe, 0) * d.TipoCambio AS TotalImpuestosTrasladadosMN,
           1 AS `Valor significativo`
      FROM VentasD d
      LEFT JOIN AVI014COMD c ON c.IdCompraD = d.IdCompraD
      LEFT JOIN (SELECT IdVentaD, SUM(Importe) AS Importe FROM VentasDImpuestos WHERE IdVentaE = pIdVenta GROUP BY IdVentaD) i
             ON i.IdVentaD = d.IdVentaD
     WHERE d.IdVentaE = pIdVenta
     ORDER BY d.IdVentaD;
END //
DELIMITER ;
