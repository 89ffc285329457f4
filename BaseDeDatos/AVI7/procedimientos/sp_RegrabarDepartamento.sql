-- Actualiza un departamento; Resultado = 'OK' si existía, 'NOK' si no (042 clsMantDepartamentos).
DROP PROCEDURE IF EXISTS sp_RegrabarDepartamento;
DELIMITER //
CREATE PROCEDURE sp_RegrabarDepartamento(IN pDepartamento INT, IN pDescripcion VARCHAR(60), IN pObservaciones VARCHAR(250), IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI007DEP WHERE Departamento = pDepartamento) THEN
        UPDATE AVI007DEP
           SET Descripcion = pDescripcion, Observaciones = pObservaciones, Usuario = pUsuario, `Fecha de actualizacion` = pFechaDeActualizacion
         WHERE Departamento = pDepartamento;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
