-- Borra una unidad de medida; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla la usa
-- (042 clsMantUnidadesDeMedida.BorrarDatosUnidadDeMedida).
DROP PROCEDURE IF EXISTS sp_BorrarUnidadDeMedida;
DELIMITER //
CREATE PROCEDURE sp_BorrarUnidadDeMedida(IN pUnidadDeMedida INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM UnidadesDeMedida WHERE UnidadDeMedida = pUnidadDeMedida) THEN
        DELETE FROM UnidadesDeMedida WHERE UnidadDeMedida = pUnidadDeMedida;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
