-- Borra un tipo de empleado; Resultado = 'OK' si existía, 'NOK' si no o si otra tabla lo usa
-- (042 clsMantTiposDeEmpleado.BorrarTipoDeEmpleado).
DROP PROCEDURE IF EXISTS sp_BorrarTipoDeEmpleado;
DELIMITER //
CREATE PROCEDURE sp_BorrarTipoDeEmpleado(IN pTipoEmpleado INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI081TEM WHERE TipoEmpleado = pTipoEmpleado) THEN
        DELETE FROM AVI081TEM WHERE TipoEmpleado = pTipoEmpleado;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
