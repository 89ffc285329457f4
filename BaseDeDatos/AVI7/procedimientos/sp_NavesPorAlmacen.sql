-- Las naves de un almacén, para el combo de 064 ucZonas (042 clsMantAnaqueles.ConsultaNavesPorAlmacen).
DROP PROCEDURE IF EXISTS sp_NavesPorAlmacen;
DELIMITER //
CREATE PROCEDURE sp_NavesPorAlmacen(IN pAlmacen INT)
BEGIN
    SELECT IdNave, Descripcion FROM AVI002NAV WHERE Almacen = pAlmacen ORDER BY IdNave;
END //
DELIMITER ;
