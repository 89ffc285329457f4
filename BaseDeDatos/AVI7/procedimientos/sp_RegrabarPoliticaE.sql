-- Cambia la descripción y la vigencia de una política de devolución (042 clsMantPoliticas.RegrabarPoliticaE
-- ← 002 ucPolitica RegrabarRegistro, que lee Resultado).
DROP PROCEDURE IF EXISTS sp_RegrabarPoliticaE;
DELIMITER //
CREATE PROCEDURE sp_RegrabarPoliticaE(IN pIdPoliticaE INT, IN pDescripcion VARCHAR(100), IN pVigente BOOLEAN)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI026PDD SET Descripcion = pDescripcion, Vigente = pVigente, Fecha = NOW()
     WHERE IdPoliticaE = pIdPoliticaE;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
