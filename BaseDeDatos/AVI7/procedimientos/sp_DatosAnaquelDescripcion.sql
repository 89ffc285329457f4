-- Un anaquel de una zona por su descripción (042 clsMantAnaqueles.ConsultaDatosAnaquelDescripcion; 057
-- ucCompra.ValidarInventario, celda C5 de la hoja LAYOUT).
DROP PROCEDURE IF EXISTS sp_DatosAnaquelDescripcion;
DELIMITER //
CREATE PROCEDURE sp_DatosAnaquelDescripcion(IN pAlmacen INT, IN pNave INT, IN pZona INT, IN pAnaquel VARCHAR(60))
BEGIN
    SELECT Almacen, IdNave, IdZona, IdAnaquel, Descripcion FROM AVI002ANA
     WHERE Almacen = pAlmacen AND IdNave = pNave AND IdZona = pZona AND Descripcion = pAnaquel;
END //
DELIMITER ;
