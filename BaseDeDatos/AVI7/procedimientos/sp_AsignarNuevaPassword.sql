-- Guarda la contraseña (ya codificada) de un usuario de un grupo (042
-- clsMantUsuarios.AsignarNuevaContraseña, 013 frmAsignarPassword).
DROP PROCEDURE IF EXISTS sp_AsignarNuevaPassword;
DELIMITER //
CREATE PROCEDURE sp_AsignarNuevaPassword(IN pUsuario INT, IN pGrupo INT, IN pPassword VARCHAR(120))
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    IF EXISTS (SELECT 1 FROM AVI091USU WHERE Usuario = pUsuario AND Grupo = pGrupo) THEN
        UPDATE AVI091USU SET Contraseña = pPassword WHERE Usuario = pUsuario AND Grupo = pGrupo;
        SELECT 'OK' AS Resultado;
    ELSE
        SELECT 'NOK' AS Resultado;
    END IF;
END //
DELIMITER ;
