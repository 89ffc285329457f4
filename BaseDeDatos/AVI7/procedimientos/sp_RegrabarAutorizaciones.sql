-- Autoriza o no una opción a un grupo (042 clsMantAutorizaciones.RegrabarAutorizaciones: -1 o 1
-- autoriza, 0 no); Resultado = 'OK' o 'NOK'.
DROP PROCEDURE IF EXISTS sp_RegrabarAutorizaciones;
DELIMITER //
CREATE PROCEDURE sp_RegrabarAutorizaciones(IN pGrupo INT, IN pOpcion INT, IN pAutorizado INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    INSERT INTO AVI092AUT (Grupo, Opcion, Autorizado) VALUES (pGrupo, pOpcion, pAutorizado <> 0)
        ON DUPLICATE KEY UPDATE Autorizado = pAutorizado <> 0;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
