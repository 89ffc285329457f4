-- Datos de una talla por su número (042 clsMantTallas).
DROP PROCEDURE IF EXISTS sp_DatosTalla;
DELIMITER //
CREATE PROCEDURE sp_DatosTalla(IN pTalla INT)
BEGIN
    SELECT Talla, Descripcion, `Medida abreviada`, Usuario, `Fecha de actualizacion`
      FROM AVI046TAL
     WHERE Talla = pTalla;
END //
DELIMITER ;
