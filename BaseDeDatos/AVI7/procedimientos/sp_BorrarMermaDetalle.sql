-- Quita un renglón de una merma (sus piezas vuelven a la existencia); un renglón aún no guardado (IdMermaD 0)
-- no está en la tabla. Responde Resultado = 'OK' o 'NOK' (042 clsMantMermas.BorrarDatosMermaD; 058 ucMermaMBC).
DROP PROCEDURE IF EXISTS sp_BorrarMermaDetalle;
DELIMITER //
CREATE PROCEDURE sp_BorrarMermaDetalle(IN pIdMermaE INT, IN pIdMermaD INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM AVI018MMAD WHERE IdMermaE = pIdMermaE AND IdMermaD = pIdMermaD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
