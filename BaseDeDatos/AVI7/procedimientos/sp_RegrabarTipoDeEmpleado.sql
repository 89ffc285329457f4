-- Actualiza un tipo de empleado; Resultado = 'OK' si existía, 'NOK' si no (042 clsMantTiposDeEmpleado.RegrabarTipoDeEmpleado).
DROP PROCEDURE IF EXISTS sp_RegrabarTipoDeEmpleado;
DELIMITER //
CREATE PROCEDURE sp_RegrabarTipoDeEmpleado(IN pTipoEmpleado INT, IN pDescripcion VARCHAR(60), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI081TEM WHERE TipoEmpleado = pTipoEmpleado) THEN
        UPDATE AVI081TEM SET Descripcion = pDescripcion, Usuario = pUsuario, `Fecha de actualizacion` = NOW()
         WHERE TipoEmpleado = pTipoEmpleado;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
