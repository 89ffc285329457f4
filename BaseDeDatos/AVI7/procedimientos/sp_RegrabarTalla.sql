-- Actualiza una talla; Resultado = 'OK' si existía, 'NOK' si no (042 clsMantTallas).
DROP PROCEDURE IF EXISTS sp_RegrabarTalla;
DELIMITER //
CREATE PROCEDURE sp_RegrabarTalla(IN pTalla INT, IN pDescripcion VARCHAR(60), IN pMedidaAbreviada VARCHAR(10), IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI046TAL WHERE Talla = pTalla) THEN
        UPDATE AVI046TAL
           SET Descripcion = pDescripcion, `Medida abreviada` = pMedidaAbreviada, Usuario = pUsuario, `Fecha de actualizacion` = pFechaDeActualizacion
         WHERE Talla = pTalla;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
