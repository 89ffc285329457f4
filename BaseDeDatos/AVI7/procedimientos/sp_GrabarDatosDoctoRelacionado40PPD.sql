-- Un documento relacionado de un pago del complemento de pagos 2.0 (042 clsMantCFDI40PPD.
-- GrabarDatosDoctoRelacionado40PPD; 059 GenerarCFDI40PPD).
DROP PROCEDURE IF EXISTS sp_GrabarDatosDoctoRelacionado40PPD;
DELIMITER //
CREATE PROCEDURE sp_GrabarDatosDoctoRelacionado40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT, IN pIdPagoE INT, IN pIdDocumento VARCHAR(36),
    IN pSerie VARCHAR(25), IN pFolio VARCHAR(40), IN pMonedaDR VARCHAR(3), IN pEquivalenciaDR DECIMAL(18,6),
    IN pSaldoAnterior DECIMAL(18,6), IN pImporteDeAbono DECIMAL(18,6), IN pSaldoInsoluto DECIMAL(18,6), IN pObjetoImp VARCHAR(2))
BEGIN
    INSERT INTO ComplementoPago40DR VALUES (pIdFacturaE, pIdAbonoE, pIdPagoE, pIdDocumento, pSerie, pFolio, pMonedaDR,
        IFNULL(pEquivalenciaDR, 1), pSaldoAnterior, pImporteDeAbono, pSaldoInsoluto, pObjetoImp);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
