-- Borra un grupo; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla lo usa
-- (042 clsMantGrupos.BorrarGrupo).
DROP PROCEDURE IF EXISTS sp_BorrarGrupo;
DELIMITER //
CREATE PROCEDURE sp_BorrarGrupo(IN pGrupo INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI090GRU WHERE Grupo = pGrupo) THEN
        DELETE FROM AVI090GRU WHERE Grupo = pGrupo;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
