-- Grupos por descripción (042 clsMantGrupos.GruposPorDescripcion).
DROP PROCEDURE IF EXISTS sp_GruposPorDescripcion;
DELIMITER //
CREATE PROCEDURE sp_GruposPorDescripcion()
BEGIN
    SELECT Grupo, Descripcion, Usuario, `Fecha de actualizacion` FROM AVI090GRU ORDER BY Descripcion;
END //
DELIMITER ;
