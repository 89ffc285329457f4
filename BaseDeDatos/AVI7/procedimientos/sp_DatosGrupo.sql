-- Datos de un grupo por su número (042 clsMantGrupos.DatosGrupo).
DROP PROCEDURE IF EXISTS sp_DatosGrupo;
DELIMITER //
CREATE PROCEDURE sp_DatosGrupo(IN pGrupo INT)
BEGIN
    SELECT Grupo, Descripcion, Usuario, `Fecha de actualizacion` FROM AVI090GRU WHERE Grupo = pGrupo;
END //
DELIMITER ;
