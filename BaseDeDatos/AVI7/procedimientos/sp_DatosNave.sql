-- Datos de una nave con el nombre de su almacén (042 clsMantAnaqueles.ConsultaDatosNave).
DROP PROCEDURE IF EXISTS sp_DatosNave;
DELIMITER //
CREATE PROCEDURE sp_DatosNave(IN pIdNave INT)
BEGIN
    SELECT n.Almacen, a.Nombre, n.IdNave, n.Descripcion AS NaveDescripcion, n.Ubicacion AS NaveUbicacion, n.Activo AS NaveActivo
      FROM AVI002NAV n LEFT JOIN AVI002ALM a ON a.Almacen = n.Almacen
     WHERE n.IdNave = pIdNave;
END //
DELIMITER ;
