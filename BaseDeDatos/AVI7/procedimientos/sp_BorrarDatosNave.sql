-- Borra una nave; Resultado = 'NOK' si no existe o aún tiene zonas (042 clsMantAnaqueles.BorrarDatosNave).
DROP PROCEDURE IF EXISTS sp_BorrarDatosNave;
DELIMITER //
CREATE PROCEDURE sp_BorrarDatosNave(IN pIdNave INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI002ZNA WHERE IdNave = pIdNave) THEN
        SELECT 'NOK' AS Resultado;
    ELSE
        DELETE FROM AVI002NAV WHERE IdNave = pIdNave;
        SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
    END IF;
END //
DELIMITER ;
