-- Los datos del comprobante de un complemento de pagos, como los lleva su XML (042 clsMantCFDI40PPD.
-- RegrabarDatosComprobante40PPD; 059 GenerarCFDI40PPD). La fecha llega como 'yyyy-MM-ddTHH:mm:ss'.
DROP PROCEDURE IF EXISTS sp_RegrabarDatosComprobante40PPD;
DELIMITER //
CREATE PROCEDURE sp_RegrabarDatosComprobante40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT, IN pVersion VARCHAR(5), IN pSerie VARCHAR(25),
    IN pFolio VARCHAR(40), IN pFecha VARCHAR(19), IN pSello VARCHAR(1000), IN pNoCertificado VARCHAR(20), IN pCertificado TEXT,
    IN pSubTotal DECIMAL(18,6), IN pMoneda VARCHAR(3), IN pTotal DECIMAL(18,6), IN pImporteEnLetra VARCHAR(500),
    IN pTipoDeComprobante VARCHAR(1), IN pExportacion VARCHAR(2), IN pLugarExpedicion VARCHAR(5), IN pConfirmacion VARCHAR(5))
BEGIN
    UPDATE Comprobante40
       SET Version = pVersion, Serie = pSerie, Folio = pFolio, Fecha = STR_TO_DATE(pFecha, '%Y-%m-%dT%H:%i:%s'), Sello = pSello,
           NoCertificado = pNoCertificado, Certificado = pCertificado, SubTotal = pSubTotal, Moneda = pMoneda, Total = pTotal,
           ImporteEnLetra = pImporteEnLetra, TipoDeComprobante = pTipoDeComprobante, Exportacion = pExportacion,
           LugarExpedicion = pLugarExpedicion, Confirmacion = pConfirmacion
     WHERE IdFacturaE = pIdFacturaE AND IdAbonoE = pIdAbonoE;
    SELECT IF(EXISTS (SELECT 1 FROM Comprobante40 WHERE IdFacturaE = pIdFacturaE AND IdAbonoE = pIdAbonoE), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
