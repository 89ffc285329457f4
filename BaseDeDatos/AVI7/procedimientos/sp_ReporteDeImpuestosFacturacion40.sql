-- Los impuestos trasladados de una venta por impuesto, factor y tasa (042 clsDSFactura40.DSConsultarInformacion).
DROP PROCEDURE IF EXISTS sp_ReporteDeImpuestosFacturacion40;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeImpuestosFacturacion40(IN pIdVentaE INT)
BEGIN
    SELECT Impuesto, TipoFactor, TasaOCuota, SUM(Importe) AS Importe
      FROM VentasDImpuestos WHERE IdVentaE = pIdVentaE
     GROUP BY Impuesto, TipoFactor, TasaOCuota;
END //
DELIMITER ;
