-- Borra un horario con sus días; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla lo usa
-- (042 clsMantHorarios.BorrarHorarioE).
DROP PROCEDURE IF EXISTS sp_BorrarHorarioE;
DELIMITER //
CREATE PROCEDURE sp_BorrarHorarioE(IN pIdHorarioE INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI082HOR WHERE IdHorarioE = pIdHorarioE) THEN
        DELETE FROM AVI082HORD WHERE IdHorarioE = pIdHorarioE;
        DELETE FROM AVI082HOR WHERE IdHorarioE = pIdHorarioE;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
