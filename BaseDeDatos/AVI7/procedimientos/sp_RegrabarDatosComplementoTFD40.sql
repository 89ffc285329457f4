-- El timbre fiscal digital de una factura CFDI 4.0, con su código QR y la cadena original del timbre
-- (042 teldeLin.clsMantCFDI40.RegrabarDatosComplementoTFD40; 059 GenerarCFDI40).
DROP PROCEDURE IF EXISTS sp_RegrabarDatosComplementoTFD40;
DELIMITER //
CREATE PROCEDURE sp_RegrabarDatosComplementoTFD40(IN pIdFacturaE INT, IN pVersion VARCHAR(5), IN pUUID VARCHAR(36), IN pFechaTimbrado VARCHAR(19),
    IN pRfcProvCertif VARCHAR(13), IN pLeyenda VARCHAR(150), IN pSelloCFD VARCHAR(1000), IN pNoCertificadoSAT VARCHAR(250),
    IN pSelloSAT VARCHAR(1000), IN pCodigoQR LONGBLOB, IN pCadenaOriginal TEXT)
BEGIN
    UPDATE Comprobante40
       SET TFD_version = pVersion, UUID = pUUID, FechaTimbrado = pFechaTimbrado, RfcProvCertif = pRfcProvCertif, Leyenda = pLeyenda,
           SelloCFD = pSelloCFD, NoCertificadoSAT = pNoCertificadoSAT, SelloSAT = pSelloSAT, CodigoQR = pCodigoQR,
           CadenaOriginal = pCadenaOriginal
     WHERE IdFacturaE = pIdFacturaE;
    SELECT IF(EXISTS (SELECT 1 FROM Comprobante40 WHERE IdFacturaE = pIdFacturaE), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
