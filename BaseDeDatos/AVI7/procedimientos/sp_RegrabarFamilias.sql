-- Actualiza una familia del departamento; Resultado = 'OK' si existía, 'NOK' si no
-- (042 clsMantFamilias.RegrabarDatosFamilia).
DROP PROCEDURE IF EXISTS sp_RegrabarFamilias;
DELIMITER //
CREATE PROCEDURE sp_RegrabarFamilias(IN pDepartamento INT, IN pFamilia INT, IN pDescripcion VARCHAR(60),
                                     IN pObservaciones VARCHAR(250), IN pActualizadoPor VARCHAR(30),
                                     IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI008FAM WHERE Departamento = pDepartamento AND Familia = pFamilia) THEN
        UPDATE AVI008FAM
           SET Descripcion = pDescripcion, Observaciones = pObservaciones, Usuario = pActualizadoPor,
               `Fecha de actualizacion` = pFechaDeActualizacion
         WHERE Departamento = pDepartamento AND Familia = pFamilia;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
