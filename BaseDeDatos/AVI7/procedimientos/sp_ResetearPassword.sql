-- Deja sin contraseña a un usuario de un grupo: la pide de nuevo al ingresar (042
-- clsMantUsuarios.ResetearContraseña).
DROP PROCEDURE IF EXISTS sp_ResetearPassword;
DELIMITER //
CREATE PROCEDURE sp_ResetearPassword(IN pUsuario INT, IN pGrupo INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI091USU WHERE Usuario = pUsuario AND Grupo = pGrupo) THEN
        UPDATE AVI091USU SET Contraseña = '' WHERE Usuario = pUsuario AND Grupo = pGrupo;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
