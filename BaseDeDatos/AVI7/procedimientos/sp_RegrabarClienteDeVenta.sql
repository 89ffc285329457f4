-- Graba el cliente de una venta (042 clsMantOpCaja.RegrabarClienteDeVenta; la caja lo llama al
-- elegir el cliente de la venta).
DROP PROCEDURE IF EXISTS sp_RegrabarClienteDeVenta;
DELIMITER //
CREATE PROCEDURE sp_RegrabarClienteDeVenta(IN pIdVentaE INT, IN pCliente INT)
BEGIN
    UPDATE VentasE SET Cliente = pCliente, `Fecha de actualizacion` = NOW() WHERE IdVentaE = pIdVentaE;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
