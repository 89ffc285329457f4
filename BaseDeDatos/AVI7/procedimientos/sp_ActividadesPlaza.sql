-- Las actividades de una plaza (042 clsMantPlazas.DatosActividadesPlaza).
DROP PROCEDURE IF EXISTS sp_ActividadesPlaza;
DELIMITER //
CREATE PROCEDURE sp_ActividadesPlaza(IN pAlmacen INT, IN pPlaza INT)
BEGIN
    SELECT Almacen, Plaza, Actividad, Descripcion FROM AVI084PLAA WHERE Almacen = pAlmacen AND Plaza = pPlaza ORDER BY Actividad;
END //
DELIMITER ;
