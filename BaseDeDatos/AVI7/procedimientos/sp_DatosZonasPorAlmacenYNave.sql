-- Zonas de una nave del almacén (042 clsMantAnaqueles.ConsultaZonasPorAlmacenYNave, 064 ucAnaqueles).
DROP PROCEDURE IF EXISTS sp_DatosZonasPorAlmacenYNave;
DELIMITER //
CREATE PROCEDURE sp_DatosZonasPorAlmacenYNave(IN pAlmacen INT, IN pIdNave INT)
BEGIN
    SELECT IdZona, Descripcion FROM AVI002ZNA WHERE Almacen = pAlmacen AND IdNave = pIdNave ORDER BY IdZona;
END //
DELIMITER ;
