-- Niveles de escalafón por descripción (042 clsMantNiveles.NivelesPorDescripcion).
DROP PROCEDURE IF EXISTS sp_NivelesPorDescripcion;
DELIMITER //
CREATE PROCEDURE sp_NivelesPorDescripcion()
BEGIN
    SELECT Nivel, Descripcion, Usuario, `Fecha de actualizacion` FROM AVI080NIV ORDER BY Descripcion;
END //
DELIMITER ;
