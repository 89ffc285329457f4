-- Agrega una zona a la nave con el siguiente número (único, pues se consulta solo por él); Resultado = 'OK' y la Llave (042 clsMantAnaqueles.GrabarDatosZona).
DROP PROCEDURE IF EXISTS sp_GrabarZona;
DELIMITER //
CREATE PROCEDURE sp_GrabarZona(IN pAlmacen INT, IN pIdNave INT, IN pDescripcion VARCHAR(60))
BEGIN
    DECLARE vZona INT;
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado, 0 AS Llave;
    SELECT IFNULL(MAX(IdZona), 0) + 1 INTO vZona FROM AVI002ZNA;
    INSERT INTO AVI002ZNA (Almacen, IdNave, IdZona, Descripcion, Activo) VALUES (pAlmacen, pIdNave, vZona, pDescripcion, 1);
    SELECT 'OK' AS Resultado, vZona AS Llave;
END //
DELIMITER ;
