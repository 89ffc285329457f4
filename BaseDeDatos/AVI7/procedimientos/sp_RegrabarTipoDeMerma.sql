-- Actualiza un tipo de merma; Resultado = 'OK' si existía, 'NOK' si no
-- (042 clsMantTiposDeMerma.RegrabarDatosTipoDeMerma).
DROP PROCEDURE IF EXISTS sp_RegrabarTipoDeMerma;
DELIMITER //
CREATE PROCEDURE sp_RegrabarTipoDeMerma(IN pTDM CHAR(2), IN pDescripcion VARCHAR(60))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI018TDM WHERE TipoDeMerma = pTDM) THEN
        UPDATE AVI018TDM SET Descripcion = pDescripcion WHERE TipoDeMerma = pTDM;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
