-- Datos de una zona con su nave y su almacén (042 clsMantAnaqueles.ConsultaDatosZona).
DROP PROCEDURE IF EXISTS sp_DatosZona;
DELIMITER //
CREATE PROCEDURE sp_DatosZona(IN pIdZona INT)
BEGIN
    SELECT Almacen, Nombre, IdNave, NaveDescripcion, IdZona, ZonaDescripcion, ZonaActivo
      FROM vw_ZonasDatosCompletos WHERE IdZona = pIdZona;
END //
DELIMITER ;
