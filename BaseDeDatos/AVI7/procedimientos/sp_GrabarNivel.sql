-- Agrega un nivel de escalafón con la clave escrita; Resultado = 'OK', o 'NOK' si la clave ya
-- existe (042 clsMantNiveles.GrabarNivel).
DROP PROCEDURE IF EXISTS sp_GrabarNivel;
DELIMITER //
CREATE PROCEDURE sp_GrabarNivel(IN pNivel VARCHAR(10), IN pDescripcion VARCHAR(60), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    INSERT INTO AVI080NIV (Nivel, Descripcion, Usuario, `Fecha de actualizacion`) VALUES (pNivel, pDescripcion, pUsuario, NOW());
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
