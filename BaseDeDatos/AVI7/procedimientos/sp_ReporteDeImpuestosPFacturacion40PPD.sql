-- Los impuestos de los pagos de un complemento de pagos, para su impreso (042 clsMantCFDI40PPD.
-- DSConsultarInformacion40PPD, tabla ImpuestosP).
DROP PROCEDURE IF EXISTS sp_ReporteDeImpuestosPFacturacion40PPD;
DELIMITER //
CREATE PROCEDURE sp_ReporteDeImpuestosPFacturacion40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT)
BEGIN
    SELECT IdPagoE, TipoDeImpuesto, Base, Impuesto, TipoFactor, TasaOCuota, Importe, ClaveImpuesto
      FROM ComplementoPago40Impuestos
     WHERE IdFacturaE = pIdFacturaE AND IdAbonoE = pIdAbonoE AND Nivel = 'P';
END //
DELIMITER ;
