-- Un impuesto trasladado (T) o retenido (R) de un concepto de una factura CFDI 4.0 (042 teldeLin.
-- clsMantCFDI40.GrabarDatosImpuestosRT40; 059 GenerarCFDI40).
DROP PROCEDURE IF EXISTS sp_GrabarDatosImpuestosRT40;
DELIMITER //
CREATE PROCEDURE sp_GrabarDatosImpuestosRT40(IN pIdFacturaE INT, IN pIdFacturaD INT, IN pBase DECIMAL(18,6), IN pTipoDeImpuesto VARCHAR(1),
    IN pImpuesto VARCHAR(10), IN pTipoFactor VARCHAR(10), IN pTasa DECIMAL(18,6), IN pImporte DECIMAL(18,6), IN pClaveImpuesto VARCHAR(3),
    IN pPorcentaje INT)
BEGIN
    INSERT INTO Comprobante40DImpuestos (IdFacturaE, IdFacturaD, Base, TipoDeImpuesto, Impuesto, TipoFactor, TasaOCuota, Importe,
                                         ClaveImpuesto, Porcentaje)
    VALUES (pIdFacturaE, pIdFacturaD, pBase, pTipoDeImpuesto, pImpuesto, pTipoFactor, pTasa, pImporte, pClaveImpuesto, pPorcentaje);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
