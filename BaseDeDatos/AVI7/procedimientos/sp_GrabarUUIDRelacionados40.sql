-- Un CFDI relacionado de una factura CFDI 4.0 con su tipo de relación (042 teldeLin.clsMantCFDI40.
-- GrabarUUIDRelacionados40; 059 GenerarCFDI40, uno por cada UUID de la venta).
DROP PROCEDURE IF EXISTS sp_GrabarUUIDRelacionados40;
DELIMITER //
CREATE PROCEDURE sp_GrabarUUIDRelacionados40(IN pIdFacturaE INT, IN pTipoDeRelacion VARCHAR(2), IN pUUID VARCHAR(36))
BEGIN
    REPLACE INTO Comprobante40UUIDRelacionados (IdFacturaE, TipoDeRelacion, UUID) VALUES (pIdFacturaE, pTipoDeRelacion, pUUID);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
