-- Una nave de un almacén por su descripción (042 clsMantAnaqueles.ConsultaDatosNaveDescripcion; 057
-- ucCompra.ValidarInventario, celda C3 de la hoja LAYOUT).
DROP PROCEDURE IF EXISTS sp_DatosNaveDescripcion;
DELIMITER //
CREATE PROCEDURE sp_DatosNaveDescripcion(IN pAlmacen INT, IN pNave VARCHAR(60))
BEGIN
    SELECT Almacen, IdNave, Descripcion FROM AVI002NAV WHERE Almacen = pAlmacen AND Descripcion = pNave;
END //
DELIMITER ;
