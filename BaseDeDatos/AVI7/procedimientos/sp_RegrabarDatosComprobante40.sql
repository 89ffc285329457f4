-- Los datos del comprobante de una factura CFDI 4.0, como los lleva su XML (042 teldeLin.clsMantCFDI40.
-- RegrabarDatosComprobante40; 059 GenerarCFDI40). La fecha llega como 'yyyy-MM-ddTHH:mm:ss'.
DROP PROCEDURE IF EXISTS sp_RegrabarDatosComprobante40;
DELIMITER //
CREATE PROCEDURE sp_RegrabarDatosComprobante40(IN pIdFacturaE INT, IN pVersion VARCHAR(5), IN pSerie VARCHAR(25), IN pFolio VARCHAR(40),
    IN pFecha VARCHAR(19), IN pSello VARCHAR(1000), IN pFormaPago VARCHAR(2), IN pNoCertificado VARCHAR(20), IN pCertificado TEXT,
    IN pCondicionesDePago VARCHAR(1000), IN pSubTotal DECIMAL(18,6), IN pDescuento DECIMAL(18,6), IN pTipoCambio DECIMAL(18,6),
    IN pMoneda VARCHAR(3), IN pTotal DECIMAL(18,6), IN pImporteEnLetra VARCHAR(500), IN pTipoDeComprobante VARCHAR(1),
    IN pExportacion VARCHAR(2), IN pMetodoPago VARCHAR(3), IN pLugarExpedicion VARCHAR(5), IN pConfirmacion VARCHAR(5),
    IN pTotalImpuestosRetenidos DECIMAL(18,6), IN pTotalImpuestosTrasladados DECIMAL(18,6))
BEGIN
    UPDATE Comprobante40
       SET Version = pVersion, Serie = pSerie, Folio = pFolio, Fecha = STR_TO_DATE(pFecha, '%Y-%m-%dT%H:%i:%s'), Sello = pSello,
           FormaPago = pFormaPago, NoCertificado = pNoCertificado, Certificado = pCertificado, CondicionesDePago = pCondicionesDePago,
           SubTotal = pSubTotal, Descuento = pDescuento, TipoCambio = pTipoCambio, Moneda = pMoneda, Total = pTotal,
           ImporteEnLetra = pImporteEnLetra, TipoDeComprobante = pTipoDeComprobante, Exportacion = pExportacion,
           MetodoPago = pMetodoPago, LugarExpedicion = pLugarExpedicion, Confirmacion = pConfirmacion,
           TotalImpuestosRetenidos = pTotalImpuestosRetenidos, TotalImpuestosTrasladados = pTotalImpuestosTrasladados
     WHERE IdFacturaE = pIdFacturaE;
    SELECT IF(EXISTS (SELECT 1 FROM Comprobante40 WHERE IdFacturaE = pIdFacturaE), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
