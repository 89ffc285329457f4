-- Zonas de una nave del almacén (042 clsMantAnaqueles.ConsultaZonasPorAlmacenYNave, 064 ucAnaqueles,
-- 085 frmSeleccionarAnaqueles).
DROP PROCEDURE IF EXISTS sp_DatosZonasPorAlmacenYNave;
DELIMITER //
CREATE PROCEDURE sp_DatosZonasPorAlmacenYNave(IN pAlmacen INT, IN pIdNave INT)
BEGIN
    SELECT IdZona, Descripcion, IdNave FROM AVI002ZNA WHERE Almacen = pAlmacen AND IdNave = pIdNave ORDER BY IdZona;
END //
DELIMITER ;
