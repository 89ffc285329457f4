-- Una plaza de un almacén (042 clsMantPlazas.DatosPlaza).
DROP PROCEDURE IF EXISTS sp_DatosPlaza;
DELIMITER //
CREATE PROCEDURE sp_DatosPlaza(IN pAlmacen INT, IN pPlaza INT)
BEGIN
    SELECT * FROM AVI084PLA WHERE Almacen = pAlmacen AND Plaza = pPlaza;
END //
DELIMITER ;
