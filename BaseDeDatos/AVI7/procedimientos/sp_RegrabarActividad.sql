-- Guarda una actividad de una plaza: la 0 es nueva, otra se actualiza; Resultado = 'OK' o 'NOK'
-- (042 clsMantPlazas.RegrabarActividad).
DROP PROCEDURE IF EXISTS sp_RegrabarActividad;
DELIMITER //
CREATE PROCEDURE sp_RegrabarActividad(IN pAlmacen INT, IN pPlaza INT, IN pActividad INT, IN pDescripcion VARCHAR(120))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF pActividad = 0 THEN
        INSERT INTO AVI084PLAA (Almacen, Plaza, Descripcion) VALUES (pAlmacen, pPlaza, pDescripcion);
    ELSE
        UPDATE AVI084PLAA SET Descripcion = pDescripcion WHERE Actividad = pActividad AND Almacen = pAlmacen AND Plaza = pPlaza;
    END IF;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
