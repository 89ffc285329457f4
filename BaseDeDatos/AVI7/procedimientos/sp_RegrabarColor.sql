-- Actualiza un color; Resultado = 'OK' si existía, 'NOK' si no (042 clsMantColores).
DROP PROCEDURE IF EXISTS sp_RegrabarColor;
DELIMITER //
CREATE PROCEDURE sp_RegrabarColor(IN pColor INT, IN pDescripcion VARCHAR(60), IN pColorAbreviado VARCHAR(10), IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI039COL WHERE Color = pColor) THEN
        UPDATE AVI039COL
           SET Descripcion = pDescripcion, `Color abreviado` = pColorAbreviado, Usuario = pUsuario, `Fecha de actualizacion` = pFechaDeActualizacion
         WHERE Color = pColor;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
