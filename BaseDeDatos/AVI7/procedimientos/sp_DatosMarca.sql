-- Datos de una marca por su número (042 clsMantMarcas.ConsultaDatosMarcas).
DROP PROCEDURE IF EXISTS sp_DatosMarca;
DELIMITER //
CREATE PROCEDURE sp_DatosMarca(IN pMarca INT)
BEGIN
    SELECT Marca, Descripcion, Usuario, `Fecha de actualizacion`
      FROM AVI013MAR
     WHERE Marca = pMarca;
END //
DELIMITER ;
