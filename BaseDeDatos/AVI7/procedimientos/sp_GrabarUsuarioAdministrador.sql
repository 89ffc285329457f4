-- El administrador de una tienda nueva (036 ucConfiguraAcceso.CreaUsuarioAdministrador): el grupo
-- que recibe, con todas las opciones del menú autorizadas (046 Main2 oculta las demás), y el perfil
-- con el nombre de la base, sin contraseña, que 046 frmLogin pide en su primer ingreso. Un perfil o
-- una autorización que ya existen se dejan como están.
DROP PROCEDURE IF EXISTS sp_GrabarUsuarioAdministrador;
DELIMITER //
CREATE PROCEDURE sp_GrabarUsuarioAdministrador(IN pGrupo INT, IN pPerfil VARCHAR(30), IN pNombre VARCHAR(60), IN pUbicacion VARCHAR(60))
BEGIN
    INSERT IGNORE INTO AVI090GRU (Grupo, Descripcion, Usuario, `Fecha de actualizacion`)
    VALUES (pGrupo, 'ADMINISTRADORES', pPerfil, NOW());
    INSERT IGNORE INTO AVI092AUT (Grupo, Opcion, Autorizado) SELECT pGrupo, Opcion, 1 FROM AVI093OPC;
    INSERT IGNORE INTO AVI091USU (Grupo, Perfil, Nombre, Ubicacion) VALUES (pGrupo, pPerfil, pNombre, pUbicacion);
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
