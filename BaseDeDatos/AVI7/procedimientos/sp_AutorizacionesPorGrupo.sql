-- Las opciones del menú en su orden con la autorización del grupo (042
-- clsMantAutorizaciones.ConsultaAutorizacionesPorGrupo: el árbol de 013 y el menú de 046).
DROP PROCEDURE IF EXISTS sp_AutorizacionesPorGrupo;
DELIMITER //
CREATE PROCEDURE sp_AutorizacionesPorGrupo(IN pGrupo INT)
BEGIN
    SELECT o.Opcion, o.Relationship, o.Text, o.`Nombre en el menu`, COALESCE(a.Autorizado, 0) AS Autorizado
      FROM AVI093OPC o LEFT JOIN AVI092AUT a ON a.Opcion = o.Opcion AND a.Grupo = pGrupo
     ORDER BY o.Opcion;
END //
DELIMITER ;
