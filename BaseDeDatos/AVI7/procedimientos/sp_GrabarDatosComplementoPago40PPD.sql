-- Un pago del complemento de pagos 2.0 de un CFDI de tipo P, y su IdPagoE, bajo el que se graban sus
-- documentos relacionados e impuestos (042 clsMantCFDI40PPD.GrabarDatosComplementoPago40PPD; 059
-- GenerarCFDI40PPD). Las cuentas, el banco y la cadena de pago (vacíos en los pagos de la caja) no se guardan.
DROP PROCEDURE IF EXISTS sp_GrabarDatosComplementoPago40PPD;
DELIMITER //
CREATE PROCEDURE sp_GrabarDatosComplementoPago40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT, IN pFechaDelPago VARCHAR(10),
    IN pHoraDelPago VARCHAR(8), IN pFormaDePagoP VARCHAR(2), IN pMonedaP VARCHAR(3), IN pTipoDeCambioP DECIMAL(18,6),
    IN pMonto DECIMAL(18,6), IN pDocumento VARCHAR(100), IN pRfcEmisorCuentaOrdenante VARCHAR(13), IN pInstitucion VARCHAR(300),
    IN pNomBancoOrdExt VARCHAR(300), IN pCtaOrdenante VARCHAR(50), IN pRfcEmisorCtaBen VARCHAR(13), IN pCtaBeneficiario VARCHAR(50),
    IN pTipoCadenaPago VARCHAR(2), IN pCertPago TEXT, IN pCadPago TEXT, IN pSelloPago TEXT)
BEGIN
    INSERT INTO ComplementoPago40 (IdFacturaE, IdAbonoE, FechaPago, FormaDePagoP, MonedaP, TipoCambioP, Monto, NumOperacion)
    VALUES (pIdFacturaE, pIdAbonoE, TIMESTAMP(pFechaDelPago, pHoraDelPago), pFormaDePagoP, pMonedaP, IFNULL(pTipoDeCambioP, 1),
            pMonto, pDocumento);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdPagoE;
END //
DELIMITER ;
