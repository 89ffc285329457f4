-- Los anaqueles de una zona de una nave de una sucursal (042 clsAVI7N.clsMantAnaqueles.
-- ConsultaAnaquelesPorAlmacenNaveYZona; 085 frmSeleccionarAnaqueles).
DROP PROCEDURE IF EXISTS sp_DatosAnaquelesPorAlmacenNaveYZona;
DELIMITER //
CREATE PROCEDURE sp_DatosAnaquelesPorAlmacenNaveYZona(IN pAlmacen INT, IN pIdNave INT, IN pIdZona INT)
BEGIN
    SELECT IdAnaquel, Descripcion AS AnaquelDescripcion FROM AVI002ANA
     WHERE Almacen = pAlmacen AND IdNave = pIdNave AND IdZona = pIdZona ORDER BY IdAnaquel;
END //
DELIMITER ;
