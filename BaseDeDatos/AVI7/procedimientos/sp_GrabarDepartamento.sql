-- Agrega un departamento; responde Resultado = 'OK' y la Llave asignada, o 'NOK' y 0 (042 clsMantDepartamentos).
DROP PROCEDURE IF EXISTS sp_GrabarDepartamento;
DELIMITER //
CREATE PROCEDURE sp_GrabarDepartamento(IN pDescripcion VARCHAR(60), IN pObservaciones VARCHAR(250), IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO AVI007DEP (Descripcion, Observaciones, Usuario, `Fecha de actualizacion`)
    VALUES (pDescripcion, pObservaciones, pUsuario, pFechaDeActualizacion);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
