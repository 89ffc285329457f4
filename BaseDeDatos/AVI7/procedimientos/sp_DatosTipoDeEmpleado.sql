-- Datos de un tipo de empleado por su número (042 clsMantTiposDeEmpleado.DatosTipoDeEmpleado).
DROP PROCEDURE IF EXISTS sp_DatosTipoDeEmpleado;
DELIMITER //
CREATE PROCEDURE sp_DatosTipoDeEmpleado(IN pTipoEmpleado INT)
BEGIN
    SELECT TipoEmpleado, Descripcion, Usuario, `Fecha de actualizacion` FROM AVI081TEM WHERE TipoEmpleado = pTipoEmpleado;
END //
DELIMITER ;
