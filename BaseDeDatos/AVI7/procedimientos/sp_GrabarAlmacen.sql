-- Registra un almacén con su número, o con el siguiente si llega 0; Resultado = 'OK' y el Almacen (042 clsMantAlmacenes.GrabarAlmacen; 094 ucAlmacen graba después sus partes).
DROP PROCEDURE IF EXISTS sp_GrabarAlmacen;
DELIMITER //
CREATE PROCEDURE sp_GrabarAlmacen(IN pAlmacen INT, IN pUsuario VARCHAR(30), IN pFechaDeActualizacion DATETIME)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION BEGIN GET DIAGNOSTICS CONDITION 1 @e = MESSAGE_TEXT; SELECT 'NOK' AS Resultado, @e AS `Codigo de error`; END;
    IF IFNULL(pAlmacen, 0) = 0 THEN SELECT IFNULL(MAX(Almacen), 0) + 1 INTO pAlmacen FROM AVI002ALM; END IF;
    INSERT INTO AVI002ALM (Almacen, Nombre, Usuario, FechaDeActualizacion) VALUES (pAlmacen, '', pUsuario, pFechaDeActualizacion);
    SELECT 'OK' AS Resultado, pAlmacen AS Almacen;
END //
DELIMITER ;
