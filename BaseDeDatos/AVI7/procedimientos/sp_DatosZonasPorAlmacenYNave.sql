-- Las zonas de una nave de una sucursal (042 clsAVI7N.clsMantAnaqueles.ConsultaZonasPorAlmacenYNave;
-- 085 frmSeleccionarAnaqueles).
DROP PROCEDURE IF EXISTS sp_DatosZonasPorAlmacenYNave;
DELIMITER //
CREATE PROCEDURE sp_DatosZonasPorAlmacenYNave(IN pAlmacen INT, IN pIdNave INT)
BEGIN
    SELECT IdNave, IdZona, Descripcion FROM AVI002ZNA WHERE Almacen = pAlmacen AND IdNave = pIdNave ORDER BY IdZona;
END //
DELIMITER ;
