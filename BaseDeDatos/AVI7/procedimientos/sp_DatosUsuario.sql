-- Datos de un usuario por su número (042 clsMantUsuarios.DatosUsuario).
DROP PROCEDURE IF EXISTS sp_DatosUsuario;
DELIMITER //
CREATE PROCEDURE sp_DatosUsuario(IN pUsuario INT)
BEGIN
    SELECT Usuario, Grupo, Perfil, Nombre, Ubicacion FROM AVI091USU WHERE Usuario = pUsuario;
END //
DELIMITER ;
