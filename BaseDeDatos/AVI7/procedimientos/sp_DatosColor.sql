-- Datos de un color por su número (042 clsMantColores).
DROP PROCEDURE IF EXISTS sp_DatosColor;
DELIMITER //
CREATE PROCEDURE sp_DatosColor(IN pColor INT)
BEGIN
    SELECT Color, Descripcion, `Color abreviado`, Usuario, `Fecha de actualizacion`
      FROM AVI039COL
     WHERE Color = pColor;
END //
DELIMITER ;
