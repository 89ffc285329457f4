-- Actualiza un grupo; Resultado = 'OK' si existía, 'NOK' si no (042 clsMantGrupos.RegrabarGrupo).
DROP PROCEDURE IF EXISTS sp_RegrabarGrupo;
DELIMITER //
CREATE PROCEDURE sp_RegrabarGrupo(IN pGrupo INT, IN pDescripcion VARCHAR(60), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI090GRU WHERE Grupo = pGrupo) THEN
        UPDATE AVI090GRU SET Descripcion = pDescripcion, Usuario = pUsuario, `Fecha de actualizacion` = NOW()
         WHERE Grupo = pGrupo;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
