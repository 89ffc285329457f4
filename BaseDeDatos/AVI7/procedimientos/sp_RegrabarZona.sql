-- Cambia una zona; Resultado = 'OK' si existe (042 clsMantAnaqueles.RegrabarDatosZona).
DROP PROCEDURE IF EXISTS sp_RegrabarZona;
DELIMITER //
CREATE PROCEDURE sp_RegrabarZona(IN pAlmacen INT, IN pIdNave INT, IN pIdZona INT, IN pDescripcion VARCHAR(60), IN pActivo BIT)
BEGIN
    DECLARE EXIT HANDLER FOR SQLEXCEPTION SELECT 'NOK' AS Resultado;
    UPDATE AVI002ZNA SET Descripcion = pDescripcion, Activo = pActivo
     WHERE Almacen = pAlmacen AND IdNave = pIdNave AND IdZona = pIdZona;
    SELECT IF(EXISTS (SELECT 1 FROM AVI002ZNA WHERE Almacen = pAlmacen AND IdNave = pIdNave AND IdZona = pIdZona), 'OK', 'NOK') AS Resultado;
END //
DELIMITER ;
