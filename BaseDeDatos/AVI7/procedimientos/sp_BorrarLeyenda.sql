-- Borra una leyenda con sus renglones; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla
-- la usa (042 clsMantLeyendas).
DROP PROCEDURE IF EXISTS sp_BorrarLeyenda;
DELIMITER //
CREATE PROCEDURE sp_BorrarLeyenda(IN pLeyenda INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN ROLLBACK; SELECT 'NOK' AS Resultado; END;
    IF EXISTS (SELECT 1 FROM AVI021LEY WHERE Leyenda = pLeyenda) THEN
        START TRANSACTION;
        DELETE FROM AVI021LEYD WHERE Leyenda = pLeyenda;
        DELETE FROM AVI021LEY WHERE Leyenda = pLeyenda;
        COMMIT;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
