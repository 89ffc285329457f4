-- Datos de una unidad de medida por su número (042 clsMantUnidadesDeMedida.ConsultaDatosUnidadDeMedida).
DROP PROCEDURE IF EXISTS sp_DatosUnidadDeMedida;
DELIMITER //
CREATE PROCEDURE sp_DatosUnidadDeMedida(IN pUnidadDeMedida INT)
BEGIN
    SELECT UnidadDeMedida, Descripcion, Usuario, `Fecha de actualizacion`
      FROM UnidadesDeMedida
     WHERE UnidadDeMedida = pUnidadDeMedida;
END //
DELIMITER ;
