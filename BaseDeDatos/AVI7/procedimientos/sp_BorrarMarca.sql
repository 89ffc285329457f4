-- Borra una marca; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla la usa
-- (042 clsMantMarcas.BorrarDatosMarca).
DROP PROCEDURE IF EXISTS sp_BorrarMarca;
DELIMITER //
CREATE PROCEDURE sp_BorrarMarca(IN pMarca INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI013MAR WHERE Marca = pMarca) THEN
        DELETE FROM AVI013MAR WHERE Marca = pMarca;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
