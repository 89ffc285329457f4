-- Agrega un horario; Resultado = 'OK' con su IdHorarioE, o 'NOK' (042 clsMantHorarios.GrabarHorarioE).
DROP PROCEDURE IF EXISTS sp_GrabarHorarioE;
DELIMITER //
CREATE PROCEDURE sp_GrabarHorarioE(IN pDescripcion VARCHAR(60))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS IdHorarioE;
    INSERT INTO AVI082HOR (Descripcion) VALUES (pDescripcion);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS IdHorarioE;
END //
DELIMITER ;
