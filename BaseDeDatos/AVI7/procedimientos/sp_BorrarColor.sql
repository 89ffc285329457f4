-- Borra un color; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla lo usa (042 clsMantColores).
DROP PROCEDURE IF EXISTS sp_BorrarColor;
DELIMITER //
CREATE PROCEDURE sp_BorrarColor(IN pColor INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI039COL WHERE Color = pColor) THEN
        DELETE FROM AVI039COL WHERE Color = pColor;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
