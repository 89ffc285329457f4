-- Borra un renglón de una política de devolución (042 clsMantPoliticas.BorrarPoliticaD ← 002 ucPoliticaD
-- BorrarRegistro, que lee Resultado).
DROP PROCEDURE IF EXISTS sp_BorrarPoliticaD;
DELIMITER //
CREATE PROCEDURE sp_BorrarPoliticaD(IN pIdPoliticaE INT, IN pIdPoliticaD INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM AVI026DDD WHERE IdPoliticaE = pIdPoliticaE AND IdPoliticaD = pIdPoliticaD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
