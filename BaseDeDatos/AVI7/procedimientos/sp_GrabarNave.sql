-- Agrega una nave al almacén con el siguiente número (único entre almacenes, pues se consulta solo por él); Resultado = 'OK' y la Llave (042 clsMantAnaqueles.GrabarDatosNave).
DROP PROCEDURE IF EXISTS sp_GrabarNave;
DELIMITER //
CREATE PROCEDURE sp_GrabarNave(IN pAlmacen INT, IN pDescripcion VARCHAR(60), IN pUbicacion VARCHAR(100))
BEGIN
    DECLARE vNave INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    SELECT IFNULL(MAX(IdNave), 0) + 1 INTO vNave FROM AVI002NAV;
    INSERT INTO AVI002NAV (Almacen, IdNave, Descripcion, Ubicacion, Activo) VALUES (pAlmacen, vNave, pDescripcion, pUbicacion, 1);
    SELECT 'OK' AS Resultado, vNave AS Llave;
END //
DELIMITER ;
