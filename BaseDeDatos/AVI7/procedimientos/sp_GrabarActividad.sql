-- Agrega una actividad a una plaza; Resultado = 'OK' o 'NOK' (042 clsMantPlazas.GrabarActividad).
DROP PROCEDURE IF EXISTS sp_GrabarActividad;
DELIMITER //
CREATE PROCEDURE sp_GrabarActividad(IN pAlmacen INT, IN pPlaza INT, IN pDescripcion VARCHAR(120))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    INSERT INTO AVI084PLAA (Almacen, Plaza, Descripcion) VALUES (pAlmacen, pPlaza, pDescripcion);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
