-- Borra una plaza con sus actividades; Resultado = 'OK', o 'NOK' si otra tabla la usa
-- (042 clsMantPlazas.BorrarPLaza).
DROP PROCEDURE IF EXISTS sp_BorrarPlaza;
DELIMITER //
CREATE PROCEDURE sp_BorrarPlaza(IN pAlmacen INT, IN pPlaza INT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    DELETE FROM AVI084PLAA WHERE Almacen = pAlmacen AND Plaza = pPlaza;
    DELETE FROM AVI084PLA WHERE Almacen = pAlmacen AND Plaza = pPlaza;
    SELECT 'OK' AS Resultado;
END //
DELIMITER ;
