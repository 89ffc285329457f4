-- Graba (o regraba) un CFDI relacionado de la factura de una venta, en su posición (042 clsMantOpCaja.
-- UUIDsRelacionados; 056 ucCaja, tras la selección de impresión y antes de facturar).
DROP PROCEDURE IF EXISTS sp_UUIDsRelacionados;
DELIMITER //
CREATE PROCEDURE sp_UUIDsRelacionados(IN pIdVentaE INT, IN pConsecutivo INT, IN pTipoDeRelacion VARCHAR(2), IN pIdVentaR INT, IN pUUID VARCHAR(36))
BEGIN
    REPLACE INTO VentasUUIDRelacionados (IdVentaE, Consecutivo, TipoDeRelacion, IdVentaR, UUID)
    VALUES (pIdVentaE, pConsecutivo, pTipoDeRelacion, pIdVentaR, pUUID);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
