-- Anaqueles de una zona (042 clsMantAnaqueles.ConsultaAnaquelesPorAlmacenNaveYZona, 064 ucAnaqueles,
-- 085 frmSeleccionarAnaqueles).
DROP PROCEDURE IF EXISTS sp_DatosAnaquelesPorAlmacenNaveYZona;
DELIMITER //
CREATE PROCEDURE sp_DatosAnaquelesPorAlmacenNaveYZona(IN pAlmacen INT, IN pIdNave INT, IN pIdZona INT)
BEGIN
    SELECT Almacen, IdNave, IdZona, IdAnaquel, Descripcion, StockMinimo, StockMaximo, Alto, Ancho, Largo, Capacidad, Peso, Activo,
           Descripcion AS AnaquelDescripcion
      FROM AVI002ANA WHERE Almacen = pAlmacen AND IdNave = pIdNave AND IdZona = pIdZona ORDER BY IdAnaquel;
END //
DELIMITER ;
