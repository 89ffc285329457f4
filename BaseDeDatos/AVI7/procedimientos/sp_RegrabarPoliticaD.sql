-- Cambia el texto y el formato de un renglón de una política de devolución (042
-- clsMantPoliticas.RegrabarPoliticaD ← 002 ucPoliticaD RegrabarRegistro, que lee Resultado).
DROP PROCEDURE IF EXISTS sp_RegrabarPoliticaD;
DELIMITER //
CREATE PROCEDURE sp_RegrabarPoliticaD(IN pIdPoliticaE INT, IN pIdPoliticaD INT, IN pDescripcion VARCHAR(250),
                                      IN pBold BOOLEAN, IN pUnderline BOOLEAN)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI026DDD SET Descripcion = pDescripcion, Bold = pBold, Underline = pUnderline, FechaActualizacion = NOW()
     WHERE IdPoliticaE = pIdPoliticaE AND IdPoliticaD = pIdPoliticaD;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
