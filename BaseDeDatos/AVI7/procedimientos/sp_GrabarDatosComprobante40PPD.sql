-- Abre el CFDI de una parcialidad de una venta a crédito (el complemento de pagos, tipo P) y devuelve su
-- IdFacturaE (042 clsMantCFDI40PPD.GrabarDatosComprobante40PPD; 059 GenerarCFDI40PPD graba lo demás con él).
DROP PROCEDURE IF EXISTS sp_GrabarDatosComprobante40PPD;
DELIMITER //
CREATE PROCEDURE sp_GrabarDatosComprobante40PPD(IN pIdVentaE INT, IN pIdAbonoE INT, IN pTipoDeFactura VARCHAR(1))
BEGIN
    INSERT INTO Comprobante40 (IdVentaE, IdAbonoE, TipoDeComprobante) VALUES (pIdVentaE, pIdAbonoE, pTipoDeFactura);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdFacturaE;
END //
DELIMITER ;
