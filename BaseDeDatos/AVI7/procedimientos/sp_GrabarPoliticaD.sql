-- Agrega un renglón a una política de devolución, con el siguiente número de la política (042
-- clsMantPoliticas.GrabarPoliticaD ← 002 ucPoliticaD GrabarRegistro, que lee el IdPoliticaD asignado).
DROP PROCEDURE IF EXISTS sp_GrabarPoliticaD;
DELIMITER //
CREATE PROCEDURE sp_GrabarPoliticaD(IN pIdPoliticaE INT, IN pDescripcion VARCHAR(250), IN pBold BOOLEAN,
                                    IN pUnderline BOOLEAN)
BEGIN
    DECLARE vIdPoliticaD INT;
    SELECT COALESCE(MAX(IdPoliticaD), 0) + 1 INTO vIdPoliticaD FROM AVI026DDD WHERE IdPoliticaE = pIdPoliticaE;
    INSERT INTO AVI026DDD (IdPoliticaE, IdPoliticaD, Descripcion, Bold, Underline, FechaActualizacion)
    VALUES (pIdPoliticaE, vIdPoliticaD, pDescripcion, pBold, pUnderline, NOW());
    SELECT 'OK' AS Resultado, vIdPoliticaD AS IdPoliticaD;
END //
DELIMITER ;
