-- Borra una talla; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla la usa (042 clsMantTallas).
DROP PROCEDURE IF EXISTS sp_BorrarTalla;
DELIMITER //
CREATE PROCEDURE sp_BorrarTalla(IN pTalla INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI046TAL WHERE Talla = pTalla) THEN
        DELETE FROM AVI046TAL WHERE Talla = pTalla;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
