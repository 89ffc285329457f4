-- Borra los usuarios de un grupo (042 clsMantUsuarios.BorrarUsuariosDeUnGrupo).
DROP PROCEDURE IF EXISTS sp_BorrarUsuariosDeUnGrupo;
DELIMITER //
CREATE PROCEDURE sp_BorrarUsuariosDeUnGrupo(IN pGrupo INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM AVI091USU WHERE Grupo = pGrupo;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
