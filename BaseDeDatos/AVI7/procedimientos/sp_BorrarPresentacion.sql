-- Borra una presentación; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla la usa (042 clsMantPresentaciones).
DROP PROCEDURE IF EXISTS sp_BorrarPresentacion;
DELIMITER //
CREATE PROCEDURE sp_BorrarPresentacion(IN pPresentacion INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI009PRE WHERE Presentacion = pPresentacion) THEN
        DELETE FROM AVI009PRE WHERE Presentacion = pPresentacion;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
