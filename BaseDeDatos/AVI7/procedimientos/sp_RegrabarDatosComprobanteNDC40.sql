-- La serie y el folio del CFDI de una nota de crédito a cliente (042 teldeLin.clsMantNDC40.RegrabarDatosComprobanteNDC40;
-- 059 clsNotaDeCredito40); la impresión 019 los lee de la nota. Los demás datos del comprobante quedan en su XML.
DROP PROCEDURE IF EXISTS sp_RegrabarDatosComprobanteNDC40;
DELIMITER //
CREATE PROCEDURE sp_RegrabarDatosComprobanteNDC40(IN pNotaDeCredito INT, IN pVersion VARCHAR(5), IN pSerie VARCHAR(10), IN pFolio INT,
    IN pFecha VARCHAR(30), IN pSello TEXT, IN pFormaDePago VARCHAR(2), IN pNoCertificado VARCHAR(30), IN pCertificado TEXT,
    IN pCondicionesDePago VARCHAR(100), IN pSubtotal DECIMAL(18,6), IN pDescuento DECIMAL(18,6), IN pTipoCambio VARCHAR(20),
    IN pMoneda VARCHAR(3), IN pTotal DECIMAL(18,6), IN pImporteEnLetra VARCHAR(500), IN pTipoDeComprobante VARCHAR(1),
    IN pExportacion VARCHAR(2), IN pMetodoDePago VARCHAR(3), IN pLugarExpedicion VARCHAR(10), IN pConfirmacion VARCHAR(20),
    IN pTotalImpuestosRetenidos DECIMAL(18,6), IN pTotalImpuestosTrasladados DECIMAL(18,6))
BEGIN
    UPDATE NotasDeCreditoE SET Serie = pSerie, Folio = pFolio, FormaDePago = pFormaDePago, FechaDeActualizacion = NOW()
     WHERE IdNDCE = pNotaDeCredito;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
