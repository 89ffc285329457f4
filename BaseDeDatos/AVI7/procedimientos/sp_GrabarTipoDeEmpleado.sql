-- Agrega un tipo de empleado; responde Resultado = 'OK' y la Llave asignada, o 'NOK' y 0
-- (042 clsMantTiposDeEmpleado.GrabarTipoDeEmpleado).
DROP PROCEDURE IF EXISTS sp_GrabarTipoDeEmpleado;
DELIMITER //
CREATE PROCEDURE sp_GrabarTipoDeEmpleado(IN pDescripcion VARCHAR(60), IN pUsuario VARCHAR(30))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO AVI081TEM (Descripcion, Usuario, `Fecha de actualizacion`) VALUES (pDescripcion, pUsuario, NOW());
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
