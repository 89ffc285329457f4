-- Los impuestos de una nota de crédito: los de cada renglón de venta devuelto, en la proporción devuelta,
-- sumados por impuesto, tipo de factor y tasa (019 frmRptNDC, subreporte rptImpNotaDeCredito).
DROP PROCEDURE IF EXISTS sp_ReporteDeImpuestosNotaDeCredito40;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeImpuestosNotaDeCredito40(IN pNotaDeCredito INT)
BEGIN
    SELECT i.Impuesto, i.TipoFactor, i.TasaOCuota,
           SUM(v.Importe * d.CantidadDevuelta / v.Cantidad) AS Base,
           SUM(i.Importe * d.CantidadDevuelta / v.Cantidad) AS Importe
      FROM NotasDeCreditoD d
      JOIN VentasD v ON v.IdVentaD = d.IdVentaD
      JOIN VentasDImpuestos i ON i.IdVentaD = d.IdVentaD
     WHERE d.IdNDCE = pNotaDeCredito
     GROUP BY i.Impuesto, i.TipoFactor, i.TasaOCuota;
END //
DELIMITER ;
