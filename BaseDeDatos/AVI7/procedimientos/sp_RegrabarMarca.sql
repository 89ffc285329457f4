-- Actualiza una marca; Resultado = 'OK' si existía, 'NOK' si no
-- (042 clsMantMarcas.RegrabarDatosMarca).
DROP PROCEDURE IF EXISTS sp_RegrabarMarca;
DELIMITER //
CREATE PROCEDURE sp_RegrabarMarca(IN pMarca INT, IN pDescripcion VARCHAR(60),
                                  IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI013MAR WHERE Marca = pMarca) THEN
        UPDATE AVI013MAR
           SET Descripcion = pDescripcion, Usuario = pUsuario, `Fecha de actualizacion` = pFechaDeActualizacion
         WHERE Marca = pMarca;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
