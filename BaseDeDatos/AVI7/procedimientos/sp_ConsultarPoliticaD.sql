-- Un renglón de una política de devolución (042 clsMantPoliticas.ConsultarPoliticaD ← 002 ucPoliticaD, que
-- lo muestra para modificarlo, consultarlo o borrarlo).
DROP PROCEDURE IF EXISTS sp_ConsultarPoliticaD;
DELIMITER //
CREATE PROCEDURE sp_ConsultarPoliticaD(IN pIdPoliticaE INT, IN pIdPoliticaD INT)
BEGIN
    SELECT IdPoliticaE, IdPoliticaD, Descripcion, Bold, Underline, FechaActualizacion
      FROM AVI026DDD
     WHERE IdPoliticaE = pIdPoliticaE AND IdPoliticaD = pIdPoliticaD;
END //
DELIMITER ;
