-- Un almacén por su nombre (042 clsMantAlmacenes.ConsultaDatosAlmacenNombre; 057 ucCompra.ValidarInventario
-- lee la celda C1 de la hoja LAYOUT).
DROP PROCEDURE IF EXISTS sp_DatosAlmacenNombre;
DELIMITER //
CREATE PROCEDURE sp_DatosAlmacenNombre(IN pAlmacen VARCHAR(250))
BEGIN
    SELECT Almacen, Nombre FROM AVI002ALM WHERE Nombre = pAlmacen;
END //
DELIMITER ;
