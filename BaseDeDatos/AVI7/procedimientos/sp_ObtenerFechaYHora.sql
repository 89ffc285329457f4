-- La fecha y hora del servidor (042 clsConsFechaHora.ObtenerFechaYHora).
DROP PROCEDURE IF EXISTS sp_ObtenerFechaYHora;
DELIMITER //
CREATE PROCEDURE sp_ObtenerFechaYHora()
BEGIN
    SELECT NOW() AS FechaYHora;
END //
DELIMITER ;
