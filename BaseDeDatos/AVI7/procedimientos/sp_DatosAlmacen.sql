-- Datos de un almacén por su número (042 clsMantAlmacenes.ConsultaDatosAlmacen).
DROP PROCEDURE IF EXISTS sp_DatosAlmacen;
DELIMITER //
CREATE PROCEDURE sp_DatosAlmacen(IN pAlmacen INT)
BEGIN
    SELECT * FROM AVI002ALM WHERE Almacen = pAlmacen;
END //
DELIMITER ;
