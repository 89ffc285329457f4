-- Agrega una talla; responde Resultado = 'OK' y la Llave asignada, o 'NOK' y 0 (042 clsMantTallas).
DROP PROCEDURE IF EXISTS sp_GrabarTalla;
DELIMITER //
CREATE PROCEDURE sp_GrabarTalla(IN pDescripcion VARCHAR(60), IN pMedidaAbreviada VARCHAR(10), IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    INSERT INTO AVI046TAL (Descripcion, `Medida abreviada`, Usuario, `Fecha de actualizacion`)
    VALUES (pDescripcion, pMedidaAbreviada, pUsuario, pFechaDeActualizacion);
    SELECT 'OK' AS Resultado, LAST_INSERT_ID() AS Llave;
END //
DELIMITER ;
