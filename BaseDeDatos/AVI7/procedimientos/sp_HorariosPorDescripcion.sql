-- Horarios por descripción (042 clsMantHorarios.HorariosPorDescripcion).
DROP PROCEDURE IF EXISTS sp_HorariosPorDescripcion;
DELIMITER //
CREATE PROCEDURE sp_HorariosPorDescripcion()
BEGIN
    SELECT IdHorarioE, Descripcion FROM AVI082HOR ORDER BY Descripcion;
END //
DELIMITER ;
