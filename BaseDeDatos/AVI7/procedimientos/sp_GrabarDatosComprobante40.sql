-- Abre la factura CFDI 4.0 de una venta y devuelve su IdFacturaE (042 teldeLin.clsMantCFDI40.
-- GrabarDatosComprobante40; 059 GenerarCFDI40 graba lo demás con ese número).
DROP PROCEDURE IF EXISTS sp_GrabarDatosComprobante40;
DELIMITER //
CREATE PROCEDURE sp_GrabarDatosComprobante40(IN pIdVentaE INT, IN pTipoDeFactura VARCHAR(1))
BEGIN
    INSERT INTO Comprobante40 (IdVentaE, IdAbonoE, TipoDeComprobante) VALUES (pIdVentaE, 0, pTipoDeFactura);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdFacturaE;
END //
DELIMITER ;
