-- Borra las autorizaciones de un grupo (042 clsMantAutorizaciones.BorrarAutorizaciones).
DROP PROCEDURE IF EXISTS sp_BorrarAutorizaciones;
DELIMITER //
CREATE PROCEDURE sp_BorrarAutorizaciones(IN pGrupo INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM AVI092AUT WHERE Grupo = pGrupo;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
