-- Borra un almacén y sus cuentas para depósito (042 clsMantAlmacenes.BorrarDatosAlmacen).
DROP PROCEDURE IF EXISTS sp_BorrarAlmacen;
DELIMITER //
CREATE PROCEDURE sp_BorrarAlmacen(IN pAlmacen INT)
BEGIN
    DELETE FROM AVI002ALMC WHERE Almacen = pAlmacen;
    DELETE FROM AVI002ALM WHERE Almacen = pAlmacen;
END //
DELIMITER ;
