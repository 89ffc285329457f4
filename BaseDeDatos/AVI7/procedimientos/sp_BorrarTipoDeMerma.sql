-- Borra un tipo de merma; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla lo usa
-- (042 clsMantTiposDeMerma.BorrarDatosTipoDeMerma).
DROP PROCEDURE IF EXISTS sp_BorrarTipoDeMerma;
DELIMITER //
CREATE PROCEDURE sp_BorrarTipoDeMerma(IN pTDM CHAR(2))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI018TDM WHERE TipoDeMerma = pTDM) THEN
        DELETE FROM AVI018TDM WHERE TipoDeMerma = pTDM;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
