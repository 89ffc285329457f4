-- Un impuesto retenido del pago del complemento de pagos 2.0 (Nivel 'P'; 042 clsMantCFDI40PPD.
-- GrabarDatosImpuestosRPRT40PPD; 059 GenerarCFDI40PPD).
DROP PROCEDURE IF EXISTS sp_GrabarDatosImpuestosRPRT40PPD;
DELIMITER //
CREATE PROCEDURE sp_GrabarDatosImpuestosRPRT40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT, IN pIdPagoE INT, IN pTipoDeImpuesto VARCHAR(1),
    IN pImpuesto VARCHAR(10), IN pImporte DECIMAL(18,6), IN pClaveImpuesto VARCHAR(10), IN pPorcentaje INT)
BEGIN
    INSERT INTO ComplementoPago40Impuestos (IdFacturaE, IdAbonoE, IdPagoE, Nivel, TipoDeImpuesto, Impuesto, Importe, ClaveImpuesto, Porcentaje)
    VALUES (pIdFacturaE, pIdAbonoE, pIdPagoE, 'P', pTipoDeImpuesto, pImpuesto, IFNULL(pImporte, 0), pClaveImpuesto, IFNULL(pPorcentaje, 0));
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
