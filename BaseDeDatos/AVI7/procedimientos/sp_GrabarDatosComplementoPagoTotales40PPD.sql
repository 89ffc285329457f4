-- Los totales del complemento de pagos 2.0 de un CFDI de tipo P (042 clsMantCFDI40PPD.
-- GrabarDatosComplementoPagoTotales40PPD; 059 GenerarCFDI40PPD).
DROP PROCEDURE IF EXISTS sp_GrabarDatosComplementoPagoTotales40PPD;
DELIMITER //
CREATE PROCEDURE sp_GrabarDatosComplementoPagoTotales40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT, IN pVersion VARCHAR(5),
    IN pTotalRetencionesIVA DECIMAL(18,6), IN pTotalRetencionesISR DECIMAL(18,6), IN pTotalRetencionesIEPS DECIMAL(18,6),
    IN pTotalTrasladosBaseIVA16 DECIMAL(18,6), IN pTotalTrasladosImpuestoIVA16 DECIMAL(18,6),
    IN pTotalTrasladosBaseIVA8 DECIMAL(18,6), IN pTotalTrasladosImpuestoIVA8 DECIMAL(18,6),
    IN pTotalTrasladosBaseIVA0 DECIMAL(18,6), IN pTotalTrasladosImpuestoIVA0 DECIMAL(18,6),
    IN pTotalTrasladosBaseIVAExento DECIMAL(18,6), IN pMontoTotalPagos DECIMAL(18,6))
BEGIN
    REPLACE INTO ComplementoPago40Totales VALUES (pIdFacturaE, pIdAbonoE, pVersion, IFNULL(pTotalRetencionesIVA, 0),
        IFNULL(pTotalRetencionesISR, 0), IFNULL(pTotalRetencionesIEPS, 0), IFNULL(pTotalTrasladosBaseIVA16, 0),
        IFNULL(pTotalTrasladosImpuestoIVA16, 0), IFNULL(pTotalTrasladosBaseIVA8, 0), IFNULL(pTotalTrasladosImpuestoIVA8, 0),
        IFNULL(pTotalTrasladosBaseIVA0, 0), IFNULL(pTotalTrasladosImpuestoIVA0, 0), IFNULL(pTotalTrasladosBaseIVAExento, 0),
        IFNULL(pMontoTotalPagos, 0));
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
