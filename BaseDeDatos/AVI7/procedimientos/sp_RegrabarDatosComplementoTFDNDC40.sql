-- El timbre del CFDI de una nota de crédito a cliente (042 teldeLin.clsMantNDC40.RegrabarDatosComplementoTFDNDC40;
-- 059 clsNotaDeCredito40): su UUID, que la impresión 019 lee de la nota.
DROP PROCEDURE IF EXISTS sp_RegrabarDatosComplementoTFDNDC40;
DELIMITER //
CREATE PROCEDURE sp_RegrabarDatosComplementoTFDNDC40(IN pNotaDeCredito INT, IN pVersion VARCHAR(5), IN pUUID VARCHAR(40),
    IN pFechaTimbrado VARCHAR(30), IN pRfcProvCertif VARCHAR(13), IN pLeyenda VARCHAR(150), IN pSelloCFD TEXT,
    IN pNoCertificadoSAT VARCHAR(100), IN pSelloSAT TEXT, IN pCodigoQR BLOB, IN pCadenaOriginal TEXT)
BEGIN
    UPDATE NotasDeCreditoE SET UUID = pUUID, Complemento_UUID = pUUID, FechaDeActualizacion = NOW() WHERE IdNDCE = pNotaDeCredito;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
