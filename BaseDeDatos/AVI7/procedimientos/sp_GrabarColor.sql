-- Agrega un color; responde Resultado = 'OK' y la Llave asignada, o 'NOK' y 0 (042 clsMantColores).
DROP PROCEDURE IF EXISTS sp_GrabarColor;
DELIMITER //
CREATE PROCEDURE sp_GrabarColor(IN pDescripcion VARCHAR(60), IN pColorAbreviado VARCHAR(10), IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO AVI039COL (Descripcion, `Color abreviado`, Usuario, `Fecha de actualizacion`)
    VALUES (pDescripcion, pColorAbreviado, pUsuario, pFechaDeActualizacion);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
