-- Agrega una unidad de medida; responde Resultado = 'OK' y la Llave asignada, o 'NOK' y 0
-- (042 clsMantUnidadesDeMedida.GrabarDatosUnidadDeMedida).
DROP PROCEDURE IF EXISTS sp_GrabarUnidadDeMedida;
DELIMITER //
CREATE PROCEDURE sp_GrabarUnidadDeMedida(IN pDescripcion VARCHAR(60), IN pUsuario VARCHAR(30),
                                         IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO UnidadesDeMedida (Descripcion, Usuario, `Fecha de actualizacion`)
    VALUES (pDescripcion, pUsuario, pFechaDeActualizacion);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
