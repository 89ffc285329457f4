-- Los usuarios de un grupo por perfil (042 clsMantUsuarios.UsuariosPorGrupo).
DROP PROCEDURE IF EXISTS sp_UsuariosPorGrupo;
DELIMITER //
CREATE PROCEDURE sp_UsuariosPorGrupo(IN pGrupo BIGINT)
BEGIN
    SELECT Usuario, Grupo, Perfil, Nombre, Ubicacion FROM AVI091USU WHERE Grupo = pGrupo ORDER BY Perfil;
END //
DELIMITER ;
