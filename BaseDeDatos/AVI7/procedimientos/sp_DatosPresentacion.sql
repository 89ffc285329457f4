-- Datos de una presentación por su número (042 clsMantPresentaciones).
DROP PROCEDURE IF EXISTS sp_DatosPresentacion;
DELIMITER //
CREATE PROCEDURE sp_DatosPresentacion(IN pPresentacion INT)
BEGIN
    SELECT Presentacion, Descripcion, `Permite fracciones`, `Permitir cambiar cantidad de producto`, `Permitir cambiar importe del producto`, `Permitir cambiar descripcion del producto`, Usuario, `Fecha de actualizacion`
      FROM AVI009PRE
     WHERE Presentacion = pPresentacion;
END //
DELIMITER ;
