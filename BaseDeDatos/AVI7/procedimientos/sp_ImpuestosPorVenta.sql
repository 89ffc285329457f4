-- Los impuestos de cada renglón de una venta para su factura (042 clsAVI7N.clsFacturacion.DSDatosParaFacturar40,
-- tabla VentaImpuestos; 059 ArmarYRegistrarLaFactura40): los de VentasDImpuestos son trasladados (T), con la
-- base del renglón, la clave del SAT del impuesto (c_Impuesto, la que lleva el XML) y su tasa en por ciento,
-- como 059 la divide entre 100. 056 ucCaja, al recuperar una cotización (042 clsMantOpCaja.DSDatosVentaYVentaDetalle,
-- tabla ImpuestosRT), lee el renglón como IdCotizacionD y el tipo como `Tipo de impuesto`.
DROP PROCEDURE IF EXISTS sp_ImpuestosPorVenta;
DELIMITER //
CREATE PROCEDURE sp_ImpuestosPorVenta(IN pIdVentaE INT)
BEGIN
    SELECT i.IdVentaD, 'T' AS TipoDeImpuesto, i.Impuesto, i.Impuesto AS ClaveImpuesto,
           i.TipoFactor, i.TasaOCuota * 100 AS Tasa, ROUND(i.TasaOCuota * 100) AS Porcentaje,
           d.Importe AS Base, d.ImporteMN AS BaseMN, i.Importe, i.Importe * d.TipoCambio AS ImporteMN,
           i.IdVentaD AS IdCotizacionD, 'T' AS `Tipo de impuesto`
      FROM VentasDImpuestos i
      JOIN VentasD d ON d.IdVentaD = i.IdVentaD
     WHERE i.IdVentaE = pIdVentaE
     ORDER BY i.IdVentaD;
END //
DELIMITER ;
