-- Da al grupo nuevo las autorizaciones del grupo de origen (042 clsMantGrupos.CopiarAutorizaciones).
DROP PROCEDURE IF EXISTS sp_CopiarAutorizaciones;
DELIMITER //
CREATE PROCEDURE sp_CopiarAutorizaciones(IN pGrupoNuevo INT, IN pGrupoOrigen INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM AVI092AUT WHERE Grupo = pGrupoNuevo;
    INSERT INTO AVI092AUT (Grupo, Opcion, Autorizado)
        SELECT pGrupoNuevo, Opcion, Autorizado FROM AVI092AUT WHERE Grupo = pGrupoOrigen;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
