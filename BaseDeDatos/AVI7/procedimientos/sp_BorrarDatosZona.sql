-- Borra una zona; Resultado = 'NOK' si no existe o aún tiene anaqueles (042 clsMantAnaqueles.BorrarDatosZona).
DROP PROCEDURE IF EXISTS sp_BorrarDatosZona;
DELIMITER //
CREATE PROCEDURE sp_BorrarDatosZona(IN pIdZona INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI002ANA WHERE IdZona = pIdZona) THEN
        SELECT 'NOK' AS Resultado;
    ELSE
        DELETE FROM AVI002ZNA WHERE IdZona = pIdZona;
        SELECT IF(ROW_COUNT() > 0, 'OK', 'NOK') AS Resultado;
    END IF;
END //
DELIMITER ;
