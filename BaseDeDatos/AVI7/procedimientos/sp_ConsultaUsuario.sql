-- El usuario que ingresa, por su perfil, con su grupo y su contraseña guardada (042
-- clsMantUsuarios.ConsultaUsuario, 046 frmLogin).
DROP PROCEDURE IF EXISTS sp_ConsultaUsuario;
DELIMITER //
CREATE PROCEDURE sp_ConsultaUsuario(IN pUsuario VARCHAR(30))
BEGIN
    SELECT Usuario, Grupo, Perfil, Nombre, Contraseña FROM AVI091USU WHERE Perfil = pUsuario;
END //
DELIMITER ;
