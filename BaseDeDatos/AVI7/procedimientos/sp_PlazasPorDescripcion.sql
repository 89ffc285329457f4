-- Las plazas de un almacén por descripción (042 clsMantPlazas.PlazasPorDescripcion).
DROP PROCEDURE IF EXISTS sp_PlazasPorDescripcion;
DELIMITER //
CREATE PROCEDURE sp_PlazasPorDescripcion(IN pAlmacen INT)
BEGIN
    SELECT Plaza, Descripcion FROM AVI084PLA WHERE Almacen = pAlmacen ORDER BY Descripcion;
END //
DELIMITER ;
