-- Cancela una venta vigente o devuelve a vigente una cancelada (042
-- clsMantOpCaja.CancelarDescancelarVenta; 060 ucCorteDeCaja, 077 ucCancelarVentas).
DROP PROCEDURE IF EXISTS sp_CancelarVenta;
DELIMITER //
CREATE PROCEDURE sp_CancelarVenta(IN pIdVentaE INT, IN pUsuario VARCHAR(30))
BEGIN
    UPDATE VentasE SET OperacionCancelada = NOT OperacionCancelada, `Fecha de actualizacion` = NOW()
     WHERE IdVentaE = pIdVentaE;
    SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
