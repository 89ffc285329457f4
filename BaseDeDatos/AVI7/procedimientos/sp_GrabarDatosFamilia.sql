-- Agrega una familia al departamento; responde Resultado = 'OK' y la Llave asignada, o 'NOK' y 0
-- (042 clsMantFamilias.GrabarDatosFamilia).
DROP PROCEDURE IF EXISTS sp_GrabarDatosFamilia;
DELIMITER //
CREATE PROCEDURE sp_GrabarDatosFamilia(IN pDepartamento INT, IN pDescripcion VARCHAR(60), IN pObservaciones VARCHAR(250),
                                       IN pActualizo VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO AVI008FAM (Departamento, Descripcion, Observaciones, Usuario, `Fecha de actualizacion`)
    VALUES (pDepartamento, pDescripcion, pObservaciones, pActualizo, pFechaDeActualizacion);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
