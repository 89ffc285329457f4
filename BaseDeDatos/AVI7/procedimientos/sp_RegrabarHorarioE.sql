-- Actualiza la descripción de un horario; Resultado = 'OK' si existía, 'NOK' si no
-- (042 clsMantHorarios.RegrabarHorarioE).
DROP PROCEDURE IF EXISTS sp_RegrabarHorarioE;
DELIMITER //
CREATE PROCEDURE sp_RegrabarHorarioE(IN pIdHorarioE INT, IN pDescripcion VARCHAR(60))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI082HOR WHERE IdHorarioE = pIdHorarioE) THEN
        UPDATE AVI082HOR SET Descripcion = pDescripcion WHERE IdHorarioE = pIdHorarioE;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
