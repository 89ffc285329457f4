-- Borra un nivel de escalafón; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla lo usa
-- (042 clsMantNiveles.BorrarNivel).
DROP PROCEDURE IF EXISTS sp_BorrarNivel;
DELIMITER //
CREATE PROCEDURE sp_BorrarNivel(IN pNivel VARCHAR(10))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI080NIV WHERE Nivel = pNivel) THEN
        DELETE FROM AVI080NIV WHERE Nivel = pNivel;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
