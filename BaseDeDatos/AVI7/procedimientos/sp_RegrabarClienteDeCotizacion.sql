-- Graba el cliente de una cotización (042 clsMantCotizaciones.RegrabarClienteDeCotizacion); responde Resultado.
DROP PROCEDURE IF EXISTS sp_RegrabarClienteDeCotizacion;
DELIMITER //
CREATE PROCEDURE sp_RegrabarClienteDeCotizacion(IN pIdCotizacionE INT, IN pCliente INT)
BEGIN
    UPDATE CotizacionesE SET Cliente = pCliente, `Fecha de actualizacion` = NOW() WHERE IdCotizacionE = pIdCotizacionE;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
