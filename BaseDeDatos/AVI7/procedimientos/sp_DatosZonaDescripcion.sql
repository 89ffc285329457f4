-- Una zona de una nave por su descripción (042 clsMantAnaqueles.ConsultaDatosZonaDescripcion; 057
-- ucCompra.ValidarInventario, celda C4 de la hoja LAYOUT).
DROP PROCEDURE IF EXISTS sp_DatosZonaDescripcion;
DELIMITER //
CREATE PROCEDURE sp_DatosZonaDescripcion(IN pAlmacen INT, IN pNave INT, IN pZona VARCHAR(60))
BEGIN
    SELECT Almacen, IdNave, IdZona, Descripcion FROM AVI002ZNA WHERE Almacen = pAlmacen AND IdNave = pNave AND Descripcion = pZona;
END //
DELIMITER ;
