-- Los impuestos de la factura que pagan las parcialidades (el documento relacionado), para el impreso de
-- su complemento de pagos (042 clsMantCFDI40PPD.DSConsultarInformacion40PPD, tabla ImpuestosDR).
DROP PROCEDURE IF EXISTS sp_ReporteDeImpuestosDRFacturacion40PPD;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeImpuestosDRFacturacion40PPD(IN pIdFacturaE INT)
BEGIN
    SELECT IdFacturaE, TipoDeImpuesto, Impuesto, TipoFactor, TasaOCuota, SUM(Base) AS Base, SUM(Importe) AS Importe
      FROM Comprobante40DImpuestos
     WHERE IdFacturaE = pIdFacturaE
     GROUP BY IdFacturaE, TipoDeImpuesto, Impuesto, TipoFactor, TasaOCuota;
END //
DELIMITER ;
