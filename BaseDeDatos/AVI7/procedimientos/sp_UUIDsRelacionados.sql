-- Graba uno de los CFDI relacionados de la factura de una venta, en su orden, con el tipo de
-- relación (042 clsMantOpCaja.UUIDsRelacionados; 056 ucCaja y 097 ucAbonosYProductos, con lo elegido
-- en 069 ucSeleccionDeImpresion); Resultado = 'OK' o 'NOK'.
DROP PROCEDURE IF EXISTS sp_UUIDsRelacionados;
DELIMITER //
CREATE PROCEDURE sp_UUIDsRelacionados(IN pIdVentaE INT, IN pConsecutivo INT, IN pTipoDeRelacion VARCHAR(2),
                                      IN pIdVentaR INT, IN pUUID VARCHAR(36))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    REPLACE INTO UUIDsRelacionados (IdVentaE, Consecutivo, TipoDeRelacion, IdVentaR, UUID)
    VALUES (pIdVentaE, pConsecutivo, pTipoDeRelacion, pIdVentaR, pUUID);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
