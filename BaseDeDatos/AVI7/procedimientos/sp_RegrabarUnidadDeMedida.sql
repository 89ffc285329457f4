-- Actualiza una unidad de medida; Resultado = 'OK' si existía, 'NOK' si no
-- (042 clsMantUnidadesDeMedida.RegrabarDatosUnidadDeMedida).
DROP PROCEDURE IF EXISTS sp_RegrabarUnidadDeMedida;
DELIMITER //
CREATE PROCEDURE sp_RegrabarUnidadDeMedida(IN pUnidadDeMedida INT, IN pDescripcion VARCHAR(60),
                                           IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM UnidadesDeMedida WHERE UnidadDeMedida = pUnidadDeMedida) THEN
        UPDATE UnidadesDeMedida
           SET Descripcion = pDescripcion, Usuario = pUsuario, `Fecha de actualizacion` = pFechaDeActualizacion
         WHERE UnidadDeMedida = pUnidadDeMedida;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
