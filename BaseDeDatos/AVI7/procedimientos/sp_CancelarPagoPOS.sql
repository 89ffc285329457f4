-- Cancela el pago de servicios en curso que el cajero abandona (042 clsALVIVIO.clsMantOpCaja.CancelarDescancelarPagoPOS;
-- 056 ucCajaEgresos, botón Cancelar): queda cancelado y el corte de caja no lo cobra; responde Resultado.
DROP PROCEDURE IF EXISTS sp_CancelarPagoPOS;
DELIMITER //
CREATE PROCEDURE sp_CancelarPagoPOS(IN pIdPOSE INT, IN pUsuario VARCHAR(30))
BEGIN
    UPDATE PagosPOSE SET Cancelado = 1 WHERE IdPOSE = pIdPOSE;
    SELECT IF(EXISTS (SELECT 1 FROM PagosPOSE WHERE IdPOSE = pIdPOSE), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
