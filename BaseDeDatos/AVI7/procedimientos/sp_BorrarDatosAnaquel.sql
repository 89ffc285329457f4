-- Borra un anaquel; Resultado = 'OK' (042 clsMantAnaqueles.BorrarDatosAnaquel).
DROP PROCEDURE IF EXISTS sp_BorrarDatosAnaquel;
DELIMITER //
CREATE PROCEDURE sp_BorrarDatosAnaquel(IN pIdAnaquel INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM AVI002ANA WHERE IdAnaquel = pIdAnaquel;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
