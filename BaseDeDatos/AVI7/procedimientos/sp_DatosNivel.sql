-- Datos de un nivel de escalafón por su clave (042 clsMantNiveles.DatosNivel).
DROP PROCEDURE IF EXISTS sp_DatosNivel;
DELIMITER //
CREATE PROCEDURE sp_DatosNivel(IN pNivel VARCHAR(10))
BEGIN
    SELECT Nivel, Descripcion, Usuario, `Fecha de actualizacion` FROM AVI080NIV WHERE Nivel = pNivel;
END //
DELIMITER ;
