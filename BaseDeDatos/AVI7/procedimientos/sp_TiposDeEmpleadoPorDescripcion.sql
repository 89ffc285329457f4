-- Tipos de empleado por descripción (042 clsMantTiposDeEmpleado.TiposDeEmpleadoPorDescripcion).
DROP PROCEDURE IF EXISTS sp_TiposDeEmpleadoPorDescripcion;
DELIMITER //
CREATE PROCEDURE sp_TiposDeEmpleadoPorDescripcion()
BEGIN
    SELECT TipoEmpleado, Descripcion, Usuario, `Fecha de actualizacion` FROM AVI081TEM ORDER BY Descripcion;
END //
DELIMITER ;
