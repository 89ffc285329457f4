-- Un impuesto de un documento relacionado del complemento de pagos 2.0 (Nivel 'DR'; 042
-- clsMantCFDI40PPD.GrabarDatosImpuestosDRRT40PPD; 059 GenerarCFDI40PPD).
DROP PROCEDURE IF EXISTS sp_GrabarDatosImpuestosDRRT40PPD;
DELIMITER //
CREATE PROCEDURE sp_GrabarDatosImpuestosDRRT40PPD(IN pIdFacturaE INT, IN pIdAbonoE INT, IN pIdPagoE INT, IN pBase DECIMAL(18,6),
    IN pTipoDeImpuesto VARCHAR(1), IN pImpuesto VARCHAR(10), IN pTipoFactor VARCHAR(10), IN pTasa DECIMAL(18,6), IN pImporte DECIMAL(18,6),
    IN pClaveImpuesto VARCHAR(10), IN pPorcentaje INT)
BEGIN
    INSERT INTO ComplementoPago40Impuestos VALUES (pIdFacturaE, pIdAbonoE, pIdPagoE, 'DR', pTipoDeImpuesto, pBase, pImpuesto,
        pTipoFactor, pTasa, IFNULL(pImporte, 0), pClaveImpuesto, IFNULL(pPorcentaje, 0));
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
