-- El timbre fiscal digital de un complemento de pagos, con su código QR y la cadena original del timbre
-- (042 clsMantCFDI40PPD.RegrabarDatosComplementoTFD40PPD; 059 GenerarCFDI40PPD).
DROP PROCEDURE IF EXISTS sp_RegrabarDatosComplementoTFD40PPD;
DELIMITER //
CREATE PROCEDURE sp_RegrabarDatosComplementoTFD40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT, IN pVersion VARCHAR(5), IN pUUID VARCHAR(36),
    IN pFechaTimbrado VARCHAR(19), IN pRfcProvCertif VARCHAR(13), IN pLeyenda VARCHAR(150), IN pSelloCFD VARCHAR(1000),
    IN pNoCertificadoSAT VARCHAR(250), IN pSelloSAT VARCHAR(1000), IN pCodigoQR LONGBLOB, IN pCadenaOriginal TEXT)
BEGIN
    UPDATE Comprobante40
       SET TFD_version = pVersion, UUID = pUUID, FechaTimbrado = pFechaTimbrado, RfcProvCertif = pRfcProvCertif, Leyenda = pLeyenda,
           SelloCFD = pSelloCFD, NoCertificadoSAT = pNoCertificadoSAT, SelloSAT = pSelloSAT, CodigoQR = pCodigoQR,
           CadenaOriginal = pCadenaOriginal
     WHERE IdFacturaE = pIdFacturaE AND IdAbonoE = pIdAbonoE;
    SELECT IF(EXISTS (SELECT 1 FROM Comprobante40 WHERE IdFacturaE = pIdFacturaE AND IdAbonoE = pIdAbonoE), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
