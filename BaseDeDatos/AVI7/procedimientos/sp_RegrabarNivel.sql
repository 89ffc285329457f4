-- Actualiza un nivel de escalafón; Resultado = 'OK' si existía, 'NOK' si no
-- (042 clsMantNiveles.RegrabarNivel).
DROP PROCEDURE IF EXISTS sp_RegrabarNivel;
DELIMITER //
CREATE PROCEDURE sp_RegrabarNivel(IN pNivel VARCHAR(10), IN pDescripcion VARCHAR(60), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI080NIV WHERE Nivel = pNivel) THEN
        UPDATE AVI080NIV SET Descripcion = pDescripcion, Usuario = pUsuario, `Fecha de actualizacion` = NOW()
         WHERE Nivel = pNivel;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
